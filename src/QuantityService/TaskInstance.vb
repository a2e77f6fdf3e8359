Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskInstance
    Inherits System.Object

    ''' <summary>
    ''' Wrapped in a TaskLocations element with one child per item. Absent gives Nothing, an empty
    ''' wrapper gives a zero-length array, and the getter returns this array itself.
    ''' </summary>
    Private taskLocationsField() As TaskLocation

    Private taskTypeField As String

    Private templateIDField As String

    ''' <summary>
    ''' A Double, so it is always written, as 0 when unset. It has no link to the ResourceHours
    ''' element type used by TaskLocation.
    ''' </summary>
    Private resourceHoursField As Double

    ''' <summary>
    ''' Always written, and read back as Date.MinValue when the attribute is missing.
    ''' </summary>
    Private startDateField As Date

    ''' <summary>
    ''' Stored as given, with no check that it falls on or after StartDate.
    ''' </summary>
    Private endDateField As Date

    ''' <summary>
    ''' Held on its own rather than worked out from StartDate and EndDate, so the three values can
    ''' disagree.
    ''' </summary>
    Private durationField As Double

    ''' <remarks/>
    Public Property TaskLocations() As TaskLocation()
      Get
        Return Me.taskLocationsField
      End Get
      Set(value As TaskLocation())
        Me.taskLocationsField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TaskType() As String
      Get
        Return Me.taskTypeField
      End Get
      Set(value As String)
        Me.taskTypeField = value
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
    Public Property ResourceHours() As Double
      Get
        Return Me.resourceHoursField
      End Get
      Set(value As Double)
        Me.resourceHoursField = value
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
