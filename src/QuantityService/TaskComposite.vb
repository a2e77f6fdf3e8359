Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskComposite
    Inherits System.Object

    ''' <summary>
    ''' Written as a child TaskTemplate element. It is Nothing when the element is missing.
    ''' </summary>
    Private taskTemplateField As TaskTemplate

    ''' <summary>
    ''' Set independently of TaskTemplate. No check ties the instance's TemplateID to the template's
    ''' ID.
    ''' </summary>
    Private taskInstanceField As TaskInstance

    ''' <remarks/>
    Public Property TaskTemplate() As TaskTemplate
      Get
        Return Me.taskTemplateField
      End Get
      Set(value As TaskTemplate)
        Me.taskTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property TaskInstance() As TaskInstance
      Get
        Return Me.taskInstanceField
      End Get
      Set(value As TaskInstance)
        Me.taskInstanceField = value
      End Set
    End Property
  End Class

End Namespace
