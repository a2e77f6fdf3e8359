Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class getExternalDataListResponse
    Inherits System.Object

    ''' <summary>
    ''' Wrapped in an ExternalDataList element with one child per item. Absent gives Nothing, an
    ''' empty wrapper gives a zero-length array, and the getter returns the stored array.
    ''' </summary>
    Private externalDataListField() As ExternalData

    ''' <remarks/>
    Public Property ExternalDataList() As ExternalData()
      Get
        Return Me.externalDataListField
      End Get
      Set(value As ExternalData())
        Me.externalDataListField = value
      End Set
    End Property
  End Class

End Namespace
