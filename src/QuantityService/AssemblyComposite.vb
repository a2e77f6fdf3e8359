' Pairs one AssemblyTemplate with one AssemblyInstance so both travel as a single XML element in
' the schema namespace set on the class. XmlSerializer writes each non-null property as a child
' element, and it fills the fields through the setters when reading.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class AssemblyComposite
    Inherits System.Object

    ''' <summary>
    ''' Either part may be Nothing, since nothing here requires both. A Nothing reference is left
    ''' out of the written XML.
    ''' </summary>
    Private assemblyTemplateField As AssemblyTemplate

    Private assemblyInstanceField As AssemblyInstance

    ''' <remarks/>
    Public Property AssemblyTemplate() As AssemblyTemplate
      Get
        Return Me.assemblyTemplateField
      End Get
      Set(value As AssemblyTemplate)
        Me.assemblyTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property AssemblyInstance() As AssemblyInstance
      Get
        Return Me.assemblyInstanceField
      End Get
      Set(value As AssemblyInstance)
        Me.assemblyInstanceField = value
      End Set
    End Property
  End Class

End Namespace
