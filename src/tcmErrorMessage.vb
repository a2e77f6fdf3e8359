' Holds one error's number, source, description and optional SOAP fault detail. Only code inside
' the assembly can fill it, once, through populate; afterwards callers read it through read-only
' properties or rethrow it as a Visual Basic runtime error with Raise.
Imports VelroLio.ConstructionPlanningService
Imports VelroLio.ProjectStatusService
Imports VelroLio.XMLSettingsService
Imports VelroLio.AltalinDataService
Imports VelroLio.TextilService
Imports VelroLio.QuantityService
Imports System.Xml
Imports System.Runtime.InteropServices

<GuidAttribute("3950A0EB-0395-44CC-BB67-892140F575D7")> _
<ClassInterfaceAttribute(ClassInterfaceType.AutoDual)> _
Public Class tcmErrorMessage


    Private msErrorNumber As String
    Private msErrorDescription As String
    Private msErrorSource As String
    Private moSoapFaultDetail As XmlNode

    Friend Sub New()

    End Sub

#Region " Properties "
    Public ReadOnly Property Number() As String
        Get
            Return msErrorNumber
        End Get
    End Property

    Public ReadOnly Property Description() As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Public ReadOnly Property Source() As String
        Get
            Return msErrorSource
        End Get
    End Property

    ''' <summary>
    ''' Yields an empty string instead of Nothing when no fault detail was supplied, so callers can
    ''' test the text without a null check.
    ''' </summary>
    Public ReadOnly Property SoapFaultDetailXML As String
        Get
            If moSoapFaultDetail Is Nothing Then
                Return ""
            Else
                Return moSoapFaultDetail.OuterXml
            End If
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The optional detail defaults to Nothing, which makes SoapFaultDetailXML report an empty
    ''' string for errors that did not come from a SOAP fault.
    ''' </summary>
    Friend Sub populate(ErrorNumber As String, ErrorSource As String, ErrorDescription As String, Optional SoapErrorDetail As XmlNode = Nothing)

        Me.msErrorNumber = ErrorNumber
        Me.msErrorDescription = ErrorDescription
        Me.msErrorSource = ErrorSource
        Me.moSoapFaultDetail = SoapErrorDetail

    End Sub

    Public Sub Raise()
        ' Err.Raise takes an integer error number, so the stored string number is converted at
        ' this point.
        Err.Raise(Me.msErrorNumber, Me.msErrorSource, Me.msErrorDescription)


    End Sub
End Class
