Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class Location
    Inherits System.Object

    ''' <summary>
    ''' Describes a location: a quantity, one assembly instance or a list of them, a space
    ''' identification, and code, description and order values. Members of object type become child
    ''' XML elements, and the three simple values become attributes. Each property is a plain
    ''' pass-through to its field, with no check that the single and list forms of assembly instance
    ''' agree.
    ''' </summary>
    Private quantityField As Quantity

    Private assemblyInstanceField As AssemblyInstance

    ''' <summary>
    ''' Kept apart from AssemblyInstance, so both may be set at once or both left Nothing. The array
    ''' is shared by reference with whoever set it.
    ''' </summary>
    Private assemblyInstanceListField() As AssemblyInstance

    Private spaceIdentificationField As SpaceIdentification

    ''' <summary>
    ''' Written as an attribute. Nothing here checks that it is unique among other locations.
    ''' </summary>
    Private codeField As String

    Private descriptionField As String

    ''' <summary>
    ''' An Integer, so it cannot be Nothing and any sign is accepted. Any use of it as a sort key
    ''' lies with callers.
    ''' </summary>
    Private orderField As Integer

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
    Public Property AssemblyInstance() As AssemblyInstance
      Get
        Return Me.assemblyInstanceField
      End Get
      Set(value As AssemblyInstance)
        Me.assemblyInstanceField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property AssemblyInstanceList() As AssemblyInstance()
      Get
        Return Me.assemblyInstanceListField
      End Get
      Set(value As AssemblyInstance())
        Me.assemblyInstanceListField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property SpaceIdentification() As SpaceIdentification
      Get
        Return Me.spaceIdentificationField
      End Get
      Set(value As SpaceIdentification)
        Me.spaceIdentificationField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Code() As String
      Get
        Return Me.codeField
      End Get
      Set(value As String)
        Me.codeField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Description() As String
      Get
        Return Me.descriptionField
      End Get
      Set(value As String)
        Me.descriptionField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Order() As Integer
      Get
        Return Me.orderField
      End Get
      Set(value As Integer)
        Me.orderField = value
      End Set
    End Property
  End Class

End Namespace
