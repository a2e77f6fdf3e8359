Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

''' <summary>
''' The class of an assembly template; tcmAssemblyTemplate sets it from its classification
''' reference.
''' </summary>
<Guid("2A5A5047-3CC5-4F0D-9F23-A7F0FF4D8A6B")>
<ClassInterface(ClassInterfaceType.AutoDual)>
Public Class tcmAssemblyIdentification
    Private _Class As String

    Friend Sub New()
    End Sub

    Public ReadOnly Property [Class]() As String
        Get
            Return _Class
        End Get
    End Property

    Friend Sub setClass(ByVal vClass As String)
        _Class = vClass
    End Sub

    ''' <summary>
    ''' A missing class keeps the current value.
    ''' </summary>
    Friend Function loadFromType(ByVal voAssemblyIdentification As AssemblyIdentification) As Boolean
        If Not IsNothing(voAssemblyIdentification.AssemblyClass) Then _Class = voAssemblyIdentification.AssemblyClass
        Return True
    End Function

    Friend Function loadToType() As AssemblyIdentification
        Dim loRet As New AssemblyIdentification
        loRet.AssemblyClass = _Class
        Return loRet
    End Function

End Class
