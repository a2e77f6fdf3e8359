' Exposes construction planning operations to COM callers, and each one passes its arguments
' straight to the inherited base service only after the connected server version is checked
' against the required version 1.0.35. Every public function starts with a Nothing result and asks
' the private check to approve the call. If the check fails, it fills that result with an
' invalid-version error. If it passes, the base service's own result replaces it, so a caller gets
' either the service answer or the version error, never both.
Imports System.Runtime.InteropServices

Imports VelroLio.XMLSettingsService
Imports VelroLio.ConstructionPlanningService

<GuidAttribute("02C747A0-D41A-4B98-AC7B-C627875D8600")> _
<ClassInterfaceAttribute(ClassInterfaceType.AutoDual)> _
Public Class tcmConstructionPlanningService1
    Inherits internalServiceBaseClass

#Region " Constructors "

#End Region

#Region " Construction Planning Functionss "

    ''' <summary>
    ''' Same pattern as the other methods in this region: loResult stays Nothing unless the version
    ''' check fills it with an error or the base service call replaces it.
    ''' </summary>
    Public Function getScheduleTaskListByLocation(ProjectID As String) As tcmResult

        Dim loResult As tcmResult = Nothing

        If Me.CheckServerVersion_1_0_35(loResult) Then
            loResult = Me.moBaseService.getScheduleTaskListByLocation(ProjectID)
        End If
        Return loResult

    End Function

    Public Function clearScheduleLock(ProjectID As String) As tcmResult

        Dim loResult As tcmResult = Nothing

        If Me.CheckServerVersion_1_0_35(loResult) Then
            loResult = Me.moBaseService.clearScheduleLock(ProjectID)
        End If
        Return loResult

    End Function

    Public Function getScheduleLockList() As tcmResult

        Dim loResult As tcmResult = Nothing

        If Me.CheckServerVersion_1_0_35(loResult) Then
            loResult = Me.moBaseService.getScheduleLockList()
        End If
        Return loResult

    End Function

    Public Function getTaskTemplateLibraryList(ProjectID As String, TaskType As String) As tcmResult

        Dim loResult As tcmResult = Nothing

        If Me.CheckServerVersion_1_0_35(loResult) Then
            loResult = Me.moBaseService.getTaskTemplateLibraryList(ProjectID, TaskType)
        End If
        Return loResult

    End Function

    Public Function getScheduleResourceLibraryList(ProjectID As String) As tcmResult

        Dim loResult As tcmResult = Nothing

        If Me.CheckServerVersion_1_0_35(loResult) Then
            loResult = Me.moBaseService.getScheduleResourceLibraryList(ProjectID)
        End If
        Return loResult

    End Function

    ''' <summary>
    ''' ProjectID and the task list reach the service unchanged; nothing here checks them for
    ''' Nothing or empty content before the call.
    ''' </summary>
    Public Function setScheduleTaskListByLocation(ProjectID As String, TaskCompositeList As tcmTaskCompositeList) As tcmResult

        Dim loResult As tcmResult = Nothing

        If Me.CheckServerVersion_1_0_35(loResult) Then
            loResult = Me.moBaseService.setScheduleTaskListByLocation(ProjectID, TaskCompositeList)
        End If
        Return loResult

    End Function


#End Region

#Region " Version Check "

    ''' <summary>
    ''' On success it returns True and leaves voResult untouched, so the caller's Nothing is later
    ''' overwritten by the service result. On failure it builds a new tcmResult carrying the
    ''' invalid-version error back through ByRef. That path has no explicit Return, so the function
    ''' falls through to the Boolean default False and the caller skips the service call.
    ''' </summary>
    Private Function CheckServerVersion_1_0_35(ByRef voResult As tcmResult) As Boolean

        Dim loRequiredVersion As New tcmServerVersion(1, 0, 35)
        Dim loError As tcmErrorMessage

        If tcmBaseService1.CheckVersions(loRequiredVersion, Me.proCurrentVersion) Then
            Return True
        Else
            loError = Me.moBaseService.getError_InvalidServerVersion(loRequiredVersion, Me.proCurrentVersion)
            voResult = New tcmResult
            voResult.setErrorMessage(loError)
            loError = Nothing
        End If

        loRequiredVersion = Nothing

    End Function

#End Region

End Class
