Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskCompositeList
    Inherits System.Object

    ''' <summary>
    ''' Wrapped in a TaskComposites element with one child per item. Absent gives Nothing and an
    ''' empty wrapper gives a zero-length array, and the getter hands out this same array.
    ''' </summary>
    Private taskCompositesField() As TaskComposite

    ''' <summary>
    ''' Always written as an attribute because Date has no Specified companion here. An unset value
    ''' goes out as Date.MinValue.
    ''' </summary>
    Private checkoutDateField As Date

    ''' <remarks/>
    Public Property TaskComposites() As TaskComposite()
      Get
        Return Me.taskCompositesField
      End Get
      Set(value As TaskComposite())
        Me.taskCompositesField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CheckoutDate() As Date
      Get
        Return Me.checkoutDateField
      End Get
      Set(value As Date)
        Me.checkoutDateField = value
      End Set
    End Property
  End Class

End Namespace
