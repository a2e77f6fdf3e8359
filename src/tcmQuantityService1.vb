' Exposes the quantity web service's operations on quantities, assemblies, items, locations and
' groups to COM clients through a dual interface. Each public method turns simple arguments into
' expansion and detail option integers taken from the QuantityService enums. It then forwards them
' to the inherited moBaseService and returns that call's tcmResult. Many methods first pass a
' required server version and the inherited proCurrentVersion to tcmBaseService1.CheckVersions.
' When that returns False, the service operation is not called, and a new tcmResult carrying the
' error from getError_InvalidServerVersion comes back instead. Unless setCurrentVersion has been
' called, those checks compare against the 0.0.0 version that the base constructor creates.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<Guid("614A6552-B765-456A-82A3-72976F2E8563")>
<ClassInterface(ClassInterfaceType.AutoDual)>
Public Class tcmQuantityService1
    Inherits internalServiceBaseClass

    ''' <summary>
    ''' Only code in this assembly can construct an instance. The base constructor runs first and
    ''' supplies a new tcmBaseService1 and a 0.0.0 version. Callers then configure the instance
    ''' through the inherited Friend setters.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' There is no version check. Description picks the expansion variant that includes Name;
    ''' otherwise the variant without Name is used. The detail option is always 1.
    ''' </summary>
    Public Function getChildAssemblyQuantityList(ByVal CalculationID As String, ByVal ParentAssemblyTemplateType As String, ByVal ParentAssemblyTemplateID As String, ByVal Description As Boolean) As tcmResult

        Dim lExpansionOption As Integer
        If Description = True Then
            lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceAltAndGeoDetail
        Else
            lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceAltAndGeoDetail
        End If
        Dim lDetailOption As Integer = 1

        ' The template ID is passed ahead of the template type, the reverse of this method's
        ' parameter order; getChildAssemblyQuantityTemplateList passes type first.
        Return moBaseService.getChildAssemblyQuantityList(CalculationID, ParentAssemblyTemplateID, ParentAssemblyTemplateType, lExpansionOption, lDetailOption)
    End Function

    ''' <summary>
    ''' Like getChildAssemblyQuantityList, but it asks for the DSG items too and is sent only when
    ''' the server reports at least 1.0.19. On an older server nothing is sent and the result
    ''' carries the version error.
    ''' </summary>
    Public Function getChildAssemblyQuantityList2(ByVal CalculationID As String, ByVal ParentAssemblyTemplateType As String, ByVal ParentAssemblyTemplateID As String, ByVal Description As Boolean) As tcmResult
        ' Starts as an empty result, with type tcmResultEmpty. It is either replaced by the
        ' service's result or given the version error.
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        ' A fresh required-version object is built on each call. The same gate pattern repeats
        ' through the class with 1.0.19, 1.0.25, 1.0.29, 1.0.35 or 1.0.42.
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            Dim lExpansionOption As Integer
            If Description = True Then
                ' getChildAssemblyQuantityTemplateList2 uses the same pair.
                lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            Else
                lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            End If
            Dim lDetailOption As Integer = 1

            ' Same argument order as getChildAssemblyQuantityList, with the template ID before the
            ' type, and the same detail option 1.
            voResult = moBaseService.getChildAssemblyQuantityList(CalculationID, ParentAssemblyTemplateID, ParentAssemblyTemplateType, lExpansionOption, lDetailOption)
        Else
            ' The error is built from both the required and the current version. setErrorMessage
            ' also sets ResultType to tcmResultError, so callers can test ResultType alone.
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' There is no version check. Description chooses between the variants of the cost-instance
    ''' expansion with and without Name.
    ''' </summary>
    Public Function getAssemblyQuantityList(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal Description As Boolean) As tcmResult
        Dim lExpansionOption As Integer
        If Description = True Then
            lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAlt
        Else
            lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAlt
        End If
        Dim lDetailOption As Integer = 1

        Return moBaseService.getAssemblyQuantityList(CalculationID, AssemblyType, lExpansionOption, lDetailOption)
    End Function

    ''' <summary>
    ''' Gated at 1.0.19. Both branches use the DSG-item level of the expansion, and Description adds
    ''' a second flag.
    ''' </summary>
    Public Function getAssemblyQuantityList2(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal Description As Boolean) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then

            Dim lExpansionOption As Integer
            If Description = True Then
                ' Or merges the two option integers bitwise into one value that carries both
                ' flags' bits. getChildAssemblyQuantityList2 and
                ' getChildAssemblyQuantityTemplateList2 do not add this second flag.
                lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem Or _
                                   AssemblyExpansionOption.TemplateWithinDescriptionWithinDSGItem
            Else
                lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            End If
            Dim lDetailOption As Integer = 1

            voResult = moBaseService.getAssemblyQuantityList(CalculationID, AssemblyType, lExpansionOption, lDetailOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Same expansion choice as getAssemblyQuantityList, sent to the same base method.
    ''' </summary>
    Public Function getAssemblyQuantityListByLocation(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal Description As Boolean) As tcmResult
        Dim lExpansionOption As Integer
        If Description = True Then
            lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAlt
        Else
            lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAlt
        End If
        ' This method sends detail option 2. getAssemblyQuantityList sends 1 and
        ' getAssemblyQuantityListByLocation3 sends 6 to the same base method.
        Dim lDetailOption As Integer = 2

        Return moBaseService.getAssemblyQuantityList(CalculationID, AssemblyType, lExpansionOption, lDetailOption)
    End Function

    ''' <summary>
    ''' Uses getAssemblyQuantityList2's expansion choice with detail option 2, under the same 1.0.19
    ''' gate.
    ''' </summary>
    Public Function getAssemblyQuantityListByLocation2(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal Description As Boolean) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            Dim lExpansionOption As Integer
            If Description = True Then
                lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem Or _
                                   AssemblyExpansionOption.TemplateWithinDescriptionWithinDSGItem
            Else
                lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            End If
            Dim lDetailOption As Integer = 2

            voResult = moBaseService.getAssemblyQuantityList(CalculationID, AssemblyType, lExpansionOption, lDetailOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    Public Function getAssemblyQuantityListByLocation3(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal Description As Boolean) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        ' 1.0.42 is the highest requirement in this class. Apart from that requirement and detail
        ' option 6, this method matches getAssemblyQuantityListByLocation2.
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 42)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            Dim lExpansionOption As Integer
            If Description = True Then
                lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem Or _
                                   AssemblyExpansionOption.TemplateWithinDescriptionWithinDSGItem
            Else
                lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            End If
            Dim lDetailOption As Integer = 6

            voResult = moBaseService.getAssemblyQuantityList(CalculationID, AssemblyType, lExpansionOption, lDetailOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If

        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' The template-list base call takes no detail option, so only the expansion value is chosen
    ''' here.
    ''' </summary>
    Public Function getAssemblyQuantityTemplateList(ByVal CalculationID As String, ByVal AssemblyTemplateType As String, ByVal Description As Boolean) As tcmResult

        Dim lExpansionOption As Integer
        If Description = True Then
            lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAlt
        Else
            lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAlt
        End If

        Return moBaseService.getAssemblyQuantityTemplateList(CalculationID, AssemblyTemplateType, lExpansionOption)
    End Function

    ''' <summary>
    ''' Gated at 1.0.19. Uses the DSG-item expansion, combined with the description flag when
    ''' Description is set, as in getAssemblyQuantityList2.
    ''' </summary>
    Public Function getAssemblyQuantityTemplateList2(ByVal CalculationID As String, ByVal AssemblyTemplateType As String, ByVal Description As Boolean) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            Dim lExpansionOption As Integer
            If Description = True Then
                lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem Or _
                                   AssemblyExpansionOption.TemplateWithinDescriptionWithinDSGItem
            Else
                lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            End If

            voResult = moBaseService.getAssemblyQuantityTemplateList(CalculationID, AssemblyTemplateType, lExpansionOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    Public Function getAssemblyQuantityTemplateList3(ByVal CalculationID As String, ByVal AssemblyTemplateType As String, ByVal Description As Boolean) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 35)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            Dim lExpansionOption As Integer
            ' Requires 1.0.35. Both branches Or the
            ' TemplateWithinOdometerWithinCLMInfoWithinRORInfo flag on top of the choice made in
            ' getAssemblyQuantityTemplateList2.
            If Description = True Then
                lExpansionOption = AssemblyExpansionOption.TemplateWithinOdometerWithinCLMInfoWithinRORInfo Or _
                                   AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem Or _
                                   AssemblyExpansionOption.TemplateWithinDescriptionWithinDSGItem
            Else
                lExpansionOption = AssemblyExpansionOption.TemplateWithinOdometerWithinCLMInfoWithinRORInfo Or _
                                   AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            End If

            voResult = moBaseService.getAssemblyQuantityTemplateList(CalculationID, AssemblyTemplateType, lExpansionOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Has no Description switch. The item template expansion is fixed, so every call requests the
    ''' same expansion.
    ''' </summary>
    Public Function getItemQuantityTemplateList(ByVal CalculationID As String) As tcmResult
        Dim lExpansionOption As Integer = ItemTemplateExpansionOption.TemplateWithinItemInstanceGeoDetailWithinAlt

        Return moBaseService.getItemQuantityTemplateList(CalculationID, lExpansionOption)
    End Function

    ''' <summary>
    ''' Same fixed expansion as getItemQuantityTemplateList, limited to a parent template. The
    ''' parent type is passed before the parent ID.
    ''' </summary>
    Public Function getChildItemQuantityTemplateList(ByVal CalculationID As String, ByVal ParentAssemblyTemplateType As String, ByVal ParentAssemblyTemplateID As String) As tcmResult
        Dim lExpansionOption As Integer = ItemTemplateExpansionOption.TemplateWithinItemInstanceGeoDetailWithinAlt

        Return moBaseService.getChildItemQuantityTemplateList(CalculationID, ParentAssemblyTemplateType, ParentAssemblyTemplateID, lExpansionOption)
    End Function

    Public Function getChildItemQuantityTemplateList2(ByVal CalculationID As String, ByVal ParentAssemblyTemplateType As String, ByVal ParentAssemblyTemplateID As String) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            ' The only difference from getChildItemQuantityTemplateList is this wider expansion,
            ' which includes tag info and idents. It is requested only when the version check
            ' passes.
            Dim lExpansionOption As Integer = ItemTemplateExpansionOption.TemplateWithinItemInstanceGeoDetailWithinAltWithinTagInfoWithinIdents

            voResult = moBaseService.getChildItemQuantityTemplateList(CalculationID, ParentAssemblyTemplateType, ParentAssemblyTemplateID, lExpansionOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If

        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Passes the parent type before the parent ID, unlike getChildAssemblyQuantityList.
    ''' Description chooses the expansion the same way as there.
    ''' </summary>
    Public Function getChildAssemblyQuantityTemplateList(ByVal CalculationID As String, ByVal ParentAssemblyTemplateType As String, ByVal ParentAssemblyTemplateID As String, ByVal Description As Boolean) As tcmResult
        Dim lExpansionOption As Integer
        If Description = True Then
            lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceAltAndGeoDetail
        Else
            lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceAltAndGeoDetail
        End If

        Return moBaseService.getChildAssemblyQuantityTemplateList(CalculationID, ParentAssemblyTemplateType, ParentAssemblyTemplateID, lExpansionOption)
    End Function

    ''' <summary>
    ''' This needs server 1.0.19. It uses the same expansion pair as
    ''' getChildAssemblyQuantityList2.
    ''' </summary>
    Public Function getChildAssemblyQuantityTemplateList2(ByVal CalculationID As String, ByVal ParentAssemblyTemplateType As String, ByVal ParentAssemblyTemplateID As String, ByVal Description As Boolean) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            Dim lExpansionOption As Integer
            If Description = True Then
                lExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            Else
                lExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAltWithinDSGItem
            End If

            voResult = moBaseService.getChildAssemblyQuantityTemplateList(CalculationID, ParentAssemblyTemplateType, ParentAssemblyTemplateID, lExpansionOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Always requests AssemblyNoSubAssemblies. The optional parent arguments default to empty
    ''' strings and are forwarded as given, so callers without a parent send empty values rather
    ''' than Nothing.
    ''' </summary>
    Public Function getAssemblyInstance(ByVal CalculationID As String, ByVal AssemblyTemplateID As String, ByVal AssemblyType As String, Optional ByVal ParentAssemblyTemplateID As String = "", Optional ByVal ParentAssemblyType As String = "") As tcmResult

        Dim lExpansionOption As Integer = AssemblyExpansionOption.AssemblyNoSubAssemblies

        Return moBaseService.getAssemblyInstance(CalculationID, AssemblyTemplateID, AssemblyType, lExpansionOption, ParentAssemblyTemplateID, ParentAssemblyType)
    End Function

    ''' <summary>
    ''' List form of getAssemblyInstance, with the same fixed expansion and the same parent
    ''' defaults.
    ''' </summary>
    Public Function getAssemblyInstanceList(ByVal CalculationID As String, ByVal AssemblyTemplateID As String, ByVal AssemblyType As String, Optional ByVal ParentAssemblyTemplateID As String = "", Optional ByVal ParentAssemblyType As String = "") As tcmResult
        Dim lExpansionOption As Integer = AssemblyExpansionOption.AssemblyNoSubAssemblies

        Return moBaseService.getAssemblyInstanceList(CalculationID, AssemblyTemplateID, AssemblyType, lExpansionOption, ParentAssemblyTemplateID, ParentAssemblyType)
    End Function

    Public Function setAssemblyQuantityList(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        ' Sends an empty source name. setAssemblyQuantityList2 instead lets the caller supply the
        ' source name to the same base method.
        Return moBaseService.setAssemblyQuantityList(CalculationID, "", AssemblyType, AssemblyInstanceList)
    End Function

    Public Function setAssemblyQuantityList2(ByVal CalculationID As String, ByVal SourceName As String, ByVal AssemblyType As String, ByVal AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Return moBaseService.setAssemblyQuantityList(CalculationID, SourceName, AssemblyType, AssemblyInstanceList)
    End Function

    ''' <summary>
    ''' There is no version check. ClearQuantities and the source name go to the base method
    ''' unchanged.
    ''' </summary>
    Public Function setAssemblyQuantityListByLocation(ByVal CalculationID As String, ByVal SourceName As String, ByVal AssemblyType As String, ByVal ClearQuantities As Boolean, ByVal AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Return moBaseService.setAssemblyQuantityListByLocation(CalculationID, SourceName, AssemblyType, ClearQuantities, AssemblyInstanceList)
    End Function

    ''' <summary>
    ''' Gated at 1.0.19, like addAssemblyQuantityListByLocation. The instance list is forwarded as
    ''' received.
    ''' </summary>
    Public Function addAssemblyQuantityList(ByVal CalculationID As String, ByVal SourceName As String, ByVal AssemblyType As String, ByVal AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.addAssemblyQuantityList(CalculationID, SourceName, AssemblyType, AssemblyInstanceList)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    Public Function addAssemblyQuantityListByLocation(ByVal CalculationID As String, ByVal SourceName As String, ByVal AssemblyType As String, ByVal AssemblyInstanceList As tcmAssemblyInstanceList) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.addAssemblyQuantityListByLocation(CalculationID, SourceName, AssemblyType, AssemblyInstanceList)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    Public Function addAssemblyTemplateList(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal AssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult
        ' Sends False as the last argument. addAssemblyTemplateList2 sends True and requires
        ' 1.0.35; no other argument differs.
        Return moBaseService.addAssemblyTemplateList(CalculationID, AssemblyType, AssemblyTemplateList, False)
    End Function

    Public Function addAssemblyTemplateList2(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal AssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 35)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.addAssemblyTemplateList(CalculationID, AssemblyType, AssemblyTemplateList, True)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If

        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Requires 1.0.35, the same as addAssemblyTemplateList2. Only the calculation ID and the
    ''' assembly type are sent.
    ''' </summary>
    Public Function deleteAssemblyTemplates(ByVal CalculationID As String, ByVal AssemblyType As String) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 35)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.deleteAssemblyTemplates(CalculationID, AssemblyType)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If

        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Requires 1.0.25, as does setChildAssemblyTemplateList. addChildAssemblyTemplateList has no
    ''' version check.
    ''' </summary>
    Public Function setAssemblyTemplateList(ByVal CalculationID As String, ByVal AssemblyType As String, ByVal AssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 25)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.setAssemblyTemplateList(CalculationID, AssemblyType, AssemblyTemplateList)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' There is no version check on this add call. Its set counterpart,
    ''' setChildAssemblyTemplateList, requires 1.0.25.
    ''' </summary>
    Public Function addChildAssemblyTemplateList(ByVal CalculationID As String, ByVal ParentAssemblyType As String, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult

        Return moBaseService.addChildAssemblyTemplateList(CalculationID, ParentAssemblyType, ParentAssemblyTemplateID, ChildAssemblyTemplateList)
    End Function

    Public Function setChildAssemblyTemplateList(ByVal CalculationID As String, ByVal ParentAssemblyType As String, ByVal ParentAssemblyTemplateID As String, ByVal ChildAssemblyTemplateList As tcmAssemblyTemplateList) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 25)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.setChildAssemblyTemplateList(CalculationID, ParentAssemblyType, ParentAssemblyTemplateID, ChildAssemblyTemplateList)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Works on a project ID, not a calculation ID, and has no version check. Description picks
    ''' DetailsWithDescription; otherwise LocationCodesOnly is used.
    ''' </summary>
    Public Function getLocationList(ByVal ProjectID As String, ByVal Description As Boolean) As tcmResult
        Dim lDetailOption As Integer

        If Description = True Then
            lDetailOption = LocationDetailOption.DetailsWithDescription
        Else
            lDetailOption = LocationDetailOption.LocationCodesOnly
        End If

        Return moBaseService.getLocationList(ProjectID, lDetailOption)
    End Function

    Public Function getSourceList(ByVal CalculationID As String) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        ' Requires 1.0.29, the same requirement as deleteQuantities.
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 29)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.getSourceList(CalculationID)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' There is no version check. getCostGroupList2 makes the identical base call behind a 1.0.19
    ''' check.
    ''' </summary>
    Public Function getCostGroupList(ByVal ProjectID As String) As tcmResult
        Return moBaseService.getCostGroupList(ProjectID)
    End Function

    Public Function getCostGroupList2(ByVal ProjectID As String) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.getCostGroupList(ProjectID)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    Public Function getGroupList(ByVal ProjectID As String, ByVal Description As Boolean) As tcmResult

        Dim lDetailOption As Integer

        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        ' The detail option is chosen only inside the gate. When the check fails, the option stays
        ' 0 and is never sent.
        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            If Description = True Then
                lDetailOption = GroupDetailOption.DetailsWithDescription
            Else
                lDetailOption = GroupDetailOption.GroupCodesOnly
            End If

            ' The group category is fixed to the literal UserDefined, so callers cannot request
            ' another category through this method.
            voResult = moBaseService.getGroupList(ProjectID, lDetailOption, "UserDefined")
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    ''' <summary>
    ''' Forwards the template ID before the type, in this method's own parameter order, with detail
    ''' option 1.
    ''' </summary>
    Public Function getChildItemQuantityList(ByVal CalculationID As String, ByVal AssemblyTemplateID As String, ByVal AssemblyType As String, ByVal Description As Boolean) As tcmResult
        Dim lExpansionOption As Integer
        If Description = True Then
            lExpansionOption = ItemInstanceExpansionOption.InstanceWithinNameWithinCostInstanceGeoDetailWithinAlt
        Else
            lExpansionOption = ItemInstanceExpansionOption.InstanceWithinCostInstanceGeoDetailWithinAlt
        End If
        Dim lDetailOption As Integer = 1

        Return moBaseService.getChildItemQuantityList(CalculationID, AssemblyTemplateID, AssemblyType, lExpansionOption, lDetailOption)
    End Function

    ''' <summary>
    ''' Has no Description parameter. After the 1.0.19 check, it always requests the expansion that
    ''' adds idents, prods, tag info and resource info.
    ''' </summary>
    Public Function getChildItemQuantityList2(ByVal CalculationID As String, ByVal AssemblyTemplateID As String, ByVal AssemblyType As String) As tcmResult
        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 19)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            Dim lExpansionOption As Integer
            lExpansionOption = ItemInstanceExpansionOption.InstanceWithinCostInstanceGeoDetailWithinAltWithinIdentsAndProdsAndTagInfoAndResourceInfo
            Dim lDetailOption As Integer = 1

            voResult = moBaseService.getChildItemQuantityList(CalculationID, AssemblyTemplateID, AssemblyType, lExpansionOption, lDetailOption)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

    Public Function getItemList(ByVal CalculationID As String, ByVal LocationID As String) As tcmResult
        Dim lExpansionOption As Integer
        ' The two values are combined with + rather than Or. The sum equals the bitwise Or only
        ' while the two enum values share no set bits.
        lExpansionOption = ItemInstanceExpansionOption.InstanceReferenceOnly + ItemInstanceExpansionOption.InstanceWithinNameWithinCostInstanceGeoDetailWithinAlt
        Dim lDetailOption As Integer = 1

        Return moBaseService.getItemList(CalculationID, LocationID, lExpansionOption, lDetailOption)
    End Function

    ''' <summary>
    ''' There is no version check. Only the calculation ID and the source name are sent.
    ''' </summary>
    Public Function clearExistingQuantities(ByVal CalculationID As String, ByVal SourceName As String) As tcmResult

        Return moBaseService.clearExistingQuantities(CalculationID, SourceName)
    End Function

    ''' <summary>
    ''' Parameters declared without ByVal are still passed by value, the Visual Basic default. After
    ''' a 1.0.29 check, all the filter strings are sent as given.
    ''' </summary>
    Public Function deleteQuantities(ByVal CalculationID As String, ByVal SourceName As String, SourceNameOperator As String, LocationCode As String, StartTime As String, EndTime As String) As tcmResult

        Dim voResult As New tcmResult
        Dim voError As New tcmErrorMessage
        Dim voRequiredServerVersion As New tcmServerVersion(1, 0, 29)

        If tcmBaseService1.CheckVersions(voRequiredServerVersion, proCurrentVersion) = True Then
            voResult = moBaseService.deleteQuantities(CalculationID, SourceName, SourceNameOperator, LocationCode, StartTime, EndTime)
        Else
            voError = moBaseService.getError_InvalidServerVersion(voRequiredServerVersion, proCurrentVersion)
            voResult.setErrorMessage(voError)
        End If
        voError = Nothing : voRequiredServerVersion = Nothing
        Return voResult
    End Function

End Class
