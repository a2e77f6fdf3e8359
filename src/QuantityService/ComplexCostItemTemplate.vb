Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ComplexCostItemTemplate
    Inherits System.Object

    ''' <summary>
    ''' Holds one cost item template for XML serialization: a cost group, a simple cost template and
    ''' a list of groups. Each is kept in a backing field and exposed through a property that reads
    ''' and writes it with no checks. None of the three properties carries an attribute marker, so
    ''' XmlSerializer writes them as child elements rather than as attributes.
    ''' </summary>
    Private costGroupField As CostGroup

    Private simpleCostTemplateField As SimpleCostTemplate

    ''' <summary>
    ''' A Nothing array leaves the Groups element out. The array is stored by reference, so a caller
    ''' that changes its elements after setting it changes this object too.
    ''' </summary>
    Private groupsField() As Group

    ''' <remarks/>
    Public Property CostGroup() As CostGroup
      Get
        Return Me.costGroupField
      End Get
      Set(value As CostGroup)
        Me.costGroupField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property SimpleCostTemplate() As SimpleCostTemplate
      Get
        Return Me.simpleCostTemplateField
      End Get
      Set(value As SimpleCostTemplate)
        Me.simpleCostTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property Groups() As Group()
      Get
        Return Me.groupsField
      End Get
      Set(value As Group())
        Me.groupsField = value
      End Set
    End Property
  End Class

End Namespace
