' Holds the referenced item of a service ClassificationReference as text.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("C6AD48B9-4949-4339-8102-B8E03286AAFD")>
Public Class tcmClassificationReference

    Private _ReferencedItem As String

    Public Property ReferencedItem As String
        Get
            ReferencedItem = _ReferencedItem
        End Get
        Set(ByVal value As String)
            _ReferencedItem = value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites the stored item only when the source has one, so a Nothing item keeps the
    ''' previous value. On a fresh object the value starts as Nothing. The result is True on every
    ''' path.
    ''' </summary>
    Friend Function loadFromType(ByVal voClassificationRef As ClassificationReference) As Boolean

        Dim loRet As Boolean = True

        If Not IsNothing(voClassificationRef.ReferencedItem) Then
            _ReferencedItem = voClassificationRef.ReferencedItem
        End If

        Return loRet

    End Function

End Class
