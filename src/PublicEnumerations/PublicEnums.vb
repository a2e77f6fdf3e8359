' Declares the numeric error codes used within this assembly, nested in namespaces by area.
' General service codes are grouped in bands of one hundred, and a separate enum holds codes for
' item template and location checks on quantity lists.
Namespace PublicEnumerations

    Namespace Errors
        ''' <summary>
        ''' Every value is set explicitly and the numbers have gaps, so a new member needs its own
        ''' explicit number to stay inside its band.
        ''' </summary>
        Friend Enum tcmSOAPErrorCodes
            SessionExpired = 100
            SessionDoesNotExist = 101

            InvalidVersion = 105

            PasswordIncorrect = 201
            UserIDDoesNotExist = 202
            UserNotActive = 203
            UserPasswordExpired = 204
            UserAlreadyLoggedOn = 205
            LoginFailed = 206
            ApplicationServerFailure = 207

            DatabaseServerFailure = 301
            DatabaseServerNotAccessible = 302
            ArgumentInvalid = 303
            ArgumentInvalidValue = 304

        End Enum

        Namespace Quantity
            Friend Enum ErrorItemTemplateQuantityListCode

                ErrorItemTemplateDoesNotExist = 11
                ErrorItemTemplateCannotBeEmpty = 12
                ErrorLocationDoesNotExist = 13
                ErrorLocationCannotBeEmpty = 14

            End Enum
        End Namespace

    End Namespace

End Namespace
