' Returns one ExternalData object as a single child element for XmlSerializer, and the lower-case
' class name becomes the XML type name as written.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class getExternalDataResponse
    Inherits System.Object

    ''' <summary>
    ''' Nothing when the reply has no ExternalData element, so callers must test it before use.
    ''' </summary>
    Private externalDataField As ExternalData

    ''' <remarks/>

    Public Property ExternalData() As ExternalData
      Get
        Return Me.externalDataField
      End Get
      Set(value As ExternalData)
        Me.externalDataField = value
      End Set
    End Property
  End Class

End Namespace
