Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskListByLocationResponse
    Inherits System.Object

    ''' <summary>
    ''' The single child of the response. It is Nothing when the reply has no TaskCompositeList
    ''' element, so callers check it before reaching TaskComposites.
    ''' </summary>
    Private taskCompositeListField As TaskCompositeList

    ''' <remarks/>
    Public Property TaskCompositeList() As TaskCompositeList
      Get
        Return Me.taskCompositeListField
      End Get
      Set(value As TaskCompositeList)
        Me.taskCompositeListField = value
      End Set
    End Property
  End Class

End Namespace
