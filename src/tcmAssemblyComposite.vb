' Pairs one assembly template with one assembly instance and fills both from a service
' AssemblyComposite. Both parts are created with the object and exposed read-only, so callers
' change them in place and cannot replace them. The class is exposed to COM through an AutoDual
' class interface under a fixed Guid.
Imports System.Runtime.InteropServices
Imports System.Web.Services
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("925DA8E5-4E7E-4349-AF65-3545F4651066")> _
Public Class tcmAssemblyComposite

    Private proAssemblyTemplate As New tcmAssemblyTemplate
    Private proAssemblyInstance As New tcmAssemblyInstance

    Friend Sub New()

    End Sub

    Public ReadOnly Property AssemblyTemplate As tcmAssemblyTemplate
        Get
            Return proAssemblyTemplate
        End Get
    End Property

    Public ReadOnly Property AssemblyInstance As tcmAssemblyInstance
        Get
            Return proAssemblyInstance
        End Get
    End Property

    ''' <summary>
    ''' Each part present in the service object is copied into the existing template or instance. A
    ''' part that is Nothing leaves that member as it was. The result is True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voAssemblyComposite As AssemblyComposite) As Boolean

        Dim loRet As Boolean = True

        If Not IsNothing(voAssemblyComposite.AssemblyTemplate) Then
            proAssemblyTemplate.loadFromType(voAssemblyComposite.AssemblyTemplate)
        End If

        If Not IsNothing(voAssemblyComposite.AssemblyInstance) Then
            proAssemblyInstance.loadFromType(voAssemblyComposite.AssemblyInstance)
        End If

        Return loRet

    End Function

End Class
