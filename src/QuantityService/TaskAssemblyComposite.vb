Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskAssemblyComposite
    Inherits System.Object

    ''' <summary>
    ''' Written as a child element named TaskAssemblyTemplate because no XmlAttribute is applied. It
    ''' is Nothing when that element is missing, and a Nothing value is omitted on write.
    ''' </summary>
    Private taskAssemblyTemplateField As TaskAssemblyTemplate

    ''' <summary>
    ''' Held apart from the template field. Nothing here requires both to be set or compares the
    ''' instance's TemplateID with the template's ID, so readers must allow for either being
    ''' Nothing.
    ''' </summary>
    Private taskAssemblyInstanceField As TaskAssemblyInstance

    ''' <remarks/>
    Public Property TaskAssemblyTemplate() As TaskAssemblyTemplate
      Get
        Return Me.taskAssemblyTemplateField
      End Get
      Set(value As TaskAssemblyTemplate)
        Me.taskAssemblyTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property TaskAssemblyInstance() As TaskAssemblyInstance
      Get
        Return Me.taskAssemblyInstanceField
      End Get
      Set(value As TaskAssemblyInstance)
        Me.taskAssemblyInstanceField = value
      End Set
    End Property
  End Class

End Namespace
