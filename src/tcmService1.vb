Friend Class tcmService1

#Region "Private Consts - Service Error Constants "
    Private Const MY_DETAILERR_INVALIDSESSION As String = "-100002"
    Private Const MY_DETAILERR_SESSIONEXPIRED As String = "-100003"
#End Region

#Region "'Decoding' Web Service Error Behaviour"
    ''' <summary>
    ''' This returns True only when the first ExceptionInfo node has code -100002 or -100003. The
    ''' loop stops at that first node even if it does not match, so later ExceptionInfo nodes are
    ''' never checked. A fault without a detail element gives False.
    ''' </summary>
    Friend Function IsSessionExpiredError(ByVal voException As System.Web.Services.Protocols.SoapException) As Boolean
        Dim lSessionExpired As Boolean
        Dim i As Integer

        If IsNothing(voException.Detail) Then Return False
        For i = 0 To voException.Detail.ChildNodes.Count - 1
            ' Both sides are upper-cased, so the node name is matched without regard to case.
            If 0 = StrComp(UCase(voException.Detail.ChildNodes(i).Name), UCase("ExceptionInfo")) Then
                'We are here so we are in the arena of custom web service errors from VelroLio web services
                Dim myServiceError As String = voException.Detail.ChildNodes(i).Attributes("Code").Value
                If (myServiceError = MY_DETAILERR_SESSIONEXPIRED) OrElse (myServiceError = MY_DETAILERR_INVALIDSESSION) Then
                    lSessionExpired = True
                End If
                Exit For
            End If
        Next

        IsSessionExpiredError = lSessionExpired
        Exit Function
    End Function
#End Region

#Region "Creator Functions - Error Message Object"
    ''' <summary>
    ''' Every non-SOAP exception gets the fixed code -99999 and no detail. Each call also writes one
    ''' log line.
    ''' </summary>
    Friend Shared Function getError(ByVal voException As Exception) As tcmErrorMessage
        Dim lError As tcmErrorMessage = New tcmErrorMessage()
        lError.populate("-99999", voException.Source, voException.Message, Nothing)
        clsBWriteLog.WriteToLog(Now & vbTab & "Error: " & voException.Message)
        Return lError
    End Function

    Friend Shared Function getSOAPError(ByVal voException As System.Web.Services.Protocols.SoapException) As tcmErrorMessage
        Dim lError As New tcmErrorMessage
        lError.populate(voException.Code.ToString, voException.Actor, voException.Message, voException.Detail)
        clsBWriteLog.WriteToLog(Now & vbTab & "Soaperror: " & voException.Message)
        Return lError
    End Function
#End Region

End Class
