Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ScheduleResourceLibraryListResponse
    Inherits System.Object

    ''' <summary>
    ''' The array is serialized as a child element in the schema namespace, with one item per
    ''' Resource. Nothing omits the element, and an empty array writes it empty.
    ''' </summary>
    Private resourcesField() As Resource

    ''' <remarks/>
    Public Property Resources() As Resource()
      Get
        ' Returns the stored array itself rather than a copy.
        Return Me.resourcesField
      End Get
      Set(value As Resource())
        Me.resourcesField = value
      End Set
    End Property
  End Class

End Namespace
