Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskAssemblyInstance
    Inherits System.Object

    ''' <summary>
    ''' Read and written as a child Quantity element. It is Nothing when the element is absent,
    ''' unlike the attribute-backed Date fields below, which never are.
    ''' </summary>
    Private quantityField As Quantity

    ''' <summary>
    ''' An attribute string that is stored as given, with no check against any list of values. A
    ''' missing attribute leaves Nothing.
    ''' </summary>
    Private assemblyTypeField As String

    Private templateIDField As String

    ''' <summary>
    ''' Date is a value type and this class has no matching Specified member, so XmlSerializer
    ''' always writes this attribute. An unset value goes out as Date.MinValue, and a missing
    ''' attribute reads back as Date.MinValue.
    ''' </summary>
    Private startDateField As Date

    ''' <summary>
    ''' Stored on its own. Nothing in this class keeps EndDate at or after StartDate.
    ''' </summary>
    Private endDateField As Date

    ''' <remarks/>
    Public Property Quantity() As Quantity
      Get
        Return Me.quantityField
      End Get
      Set(value As Quantity)
        Me.quantityField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property AssemblyType() As String
      Get
        Return Me.assemblyTypeField
      End Get
      Set(value As String)
        Me.assemblyTypeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TemplateID() As String
      Get
        Return Me.templateIDField
      End Get
      Set(value As String)
        Me.templateIDField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property StartDate() As Date
      Get
        Return Me.startDateField
      End Get
      Set(value As Date)
        Me.startDateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property EndDate() As Date
      Get
        Return Me.endDateField
      End Get
      Set(value As Date)
        Me.endDateField = value
      End Set
    End Property
  End Class

End Namespace
