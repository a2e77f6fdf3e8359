Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskLocation
    Inherits System.Object

    ''' <summary>
    ''' A child Quantity element. It is Nothing when absent.
    ''' </summary>
    Private quantityField As Quantity

    ''' <summary>
    ''' An array of ResourceHours elements inside a DefaultResourceHours wrapper. This is a
    ''' different thing from TaskInstance's Double ResourceHours attribute. Absent gives Nothing and
    ''' an empty wrapper gives a zero-length array.
    ''' </summary>
    Private defaultResourceHoursField() As ResourceHours

    ''' <summary>
    ''' Nests TaskAssemblyComposite items, each holding an assembly template and instance, under
    ''' this location. It is wrapped in a TaskAssemblyComposites element, and the getter returns the
    ''' stored array itself.
    ''' </summary>
    Private taskAssemblyCompositesField() As TaskAssemblyComposite

    ''' <summary>
    ''' An attribute string. It is Nothing when missing, and no check is made for uniqueness.
    ''' </summary>
    Private codeField As String

    Private descriptionField As String

    ''' <summary>
    ''' A Double attribute that is always written, as 0 when unset. It is separate from
    ''' TaskInstance.Duration, and nothing keeps the two in step.
    ''' </summary>
    Private durationField As Double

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
    Public Property DefaultResourceHours() As ResourceHours()
      Get
        Return Me.defaultResourceHoursField
      End Get
      Set(value As ResourceHours())
        Me.defaultResourceHoursField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property TaskAssemblyComposites() As TaskAssemblyComposite()
      Get
        Return Me.taskAssemblyCompositesField
      End Get
      Set(value As TaskAssemblyComposite())
        Me.taskAssemblyCompositesField = value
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
    Public Property Duration() As Double
      Get
        Return Me.durationField
      End Get
      Set(value As Double)
        Me.durationField = value
      End Set
    End Property
  End Class

End Namespace
