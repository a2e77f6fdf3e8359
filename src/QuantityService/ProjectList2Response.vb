' Holds an array of Project, the type defined in Project.vb, as one Projects element.
' XmlSerializer reads and writes each entry as a Project child.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectList2Response
    Inherits System.Object

    ''' <summary>
    ''' Returned as the same array instance, and Nothing if the element was missing.
    ''' </summary>
    Private projectsField() As Project

    ''' <remarks/>

    Public Property Projects() As Project()
      Get
        Return Me.projectsField
      End Get
      Set(value As Project())
        Me.projectsField = value
      End Set
    End Property
  End Class

End Namespace
