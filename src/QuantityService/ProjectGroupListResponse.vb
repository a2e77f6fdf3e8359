Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectGroupListResponse
    Inherits System.Object

    ''' <summary>
    ''' ProjectGroups has no XmlAttribute mark, so the array travels as a child element in the
    ''' schema namespace, with one entry per ProjectGroup. Nothing omits that element, while an
    ''' empty array writes it empty.
    ''' </summary>
    Private projectGroupsField() As ProjectGroup

    ''' <summary>
    ''' A Boolean has no unset state, so this is written as "true" or "false" every time. If the
    ''' attribute is missing on input, it stays False.
    ''' </summary>
    Private allowEmptyGroupField As Boolean

    ''' <remarks/>
    Public Property ProjectGroups() As ProjectGroup()
      Get
        ' Returns the stored array itself, so edits to its items show up in this response.
        Return Me.projectGroupsField
      End Get
      Set(value As ProjectGroup())
        Me.projectGroupsField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property AllowEmptyGroup() As Boolean
      Get
        Return Me.allowEmptyGroupField
      End Get
      Set(value As Boolean)
        Me.allowEmptyGroupField = value
      End Set
    End Property
  End Class

End Namespace
