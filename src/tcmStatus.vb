' Wraps status values from the quantity service. tcmStatus holds one text value, and tcmStatusList
' collects them in a VB Collection. The list can be filled from a service array through
' loadFromType or extended one item at a time through Add. Both classes have Public constructors,
' so callers can also build a list themselves.
Imports System.Runtime.InteropServices

<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("BB8367F5-E30D-4F44-8B9E-1B5D37CDEE0A")> _
Public Class tcmStatus

    Private _Value As String = ""

    Public Sub New()

    End Sub

    Public Property Value() As String
        Get
            Return _Value
        End Get
        Set(ByVal Value As String)
            _Value = Value
        End Set
    End Property

    ''' <summary>
    ''' RetValue starts False and is never changed, so this returns False every time;
    ''' tcmStatusList.loadFromType ignores the result.
    ''' </summary>
    Friend Function loadFromType(ByVal voStatus As QuantityService.Status) As Boolean
        Dim RetValue As Boolean = False

        If Not IsNothing(voStatus.Value) Then
            _Value = voStatus.Value
        End If

        Return RetValue
    End Function

End Class


<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("1C0349F8-81F2-45E8-8696-42FB539BF042")> _
Public Class tcmStatusList
    Implements IEnumerable

    Private prcStatus As New Collection

    Public Sub New()

    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As tcmStatus
        Get
            Return prcStatus.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Return prcStatus.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return New SBCollectionEnumerator(prcStatus)
    End Function

    Public Sub Add(ByVal Source As tcmStatus)
        prcStatus.Add(Source)
    End Sub

    ''' <summary>
    ''' Appends in array order without clearing the list, so any entries already added through Add
    ''' stay first.
    ''' </summary>
    Friend Function loadFromType(ByVal voStatuses() As QuantityService.Status) As Boolean
        Dim RetValue As Boolean = True
        Dim loStatus As tcmStatus


        For Each oStatus As QuantityService.Status In voStatuses
            loStatus = New tcmStatus
            loStatus.loadFromType(oStatus)
            prcStatus.Add(loStatus)
            loStatus = Nothing
        Next

        Return RetValue
    End Function
End Class
