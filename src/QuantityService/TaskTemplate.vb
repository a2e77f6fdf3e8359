Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class TaskTemplate
    Inherits System.Object

    ''' <summary>
    ''' A child element. It is Nothing when absent, and it is distinct from the ID and Description
    ''' attributes below.
    ''' </summary>
    Private identificationField As TaskIdentification

    Private quantityTemplateField As QuantityTemplate

    ''' <summary>
    ''' A child DurationTemplate element. It stays Nothing when the reply leaves it out.
    ''' </summary>
    Private durationTemplateField As DurationTemplate

    ''' <summary>
    ''' An array of Resource elements inside a DefaultResources wrapper. Absent gives Nothing, an
    ''' empty wrapper gives a zero-length array, and the getter shares this array with callers.
    ''' </summary>
    Private defaultResourcesField() As Resource

    ''' <summary>
    ''' An attribute string. TaskInstance.TemplateID may carry the same text, but nothing here
    ''' enforces the link.
    ''' </summary>
    Private idField As String

    ''' <summary>
    ''' A plain string rather than TaskTypeEnum, so values outside that enum's single SCHEDULING
    ''' member are accepted as they are.
    ''' </summary>
    Private taskTypeField As String

    Private descriptionField As String

    ''' <summary>
    ''' Always written, as 0 when unset, in invariant number format.
    ''' </summary>
    Private quantityPerDurationField As Double

    ''' <summary>
    ''' Always written, since Date has no Specified companion, as Date.MinValue when never set.
    ''' </summary>
    Private modifiedDateField As Date

    ''' <remarks/>
    Public Property Identification() As TaskIdentification
      Get
        Return Me.identificationField
      End Get
      Set(value As TaskIdentification)
        Me.identificationField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property QuantityTemplate() As QuantityTemplate
      Get
        Return Me.quantityTemplateField
      End Get
      Set(value As QuantityTemplate)
        Me.quantityTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property DurationTemplate() As DurationTemplate
      Get
        Return Me.durationTemplateField
      End Get
      Set(value As DurationTemplate)
        Me.durationTemplateField = value
      End Set
    End Property

    ''' <remarks/>
    Public Property DefaultResources() As Resource()
      Get
        Return Me.defaultResourcesField
      End Get
      Set(value As Resource())
        Me.defaultResourcesField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ID() As String
      Get
        Return Me.idField
      End Get
      Set(value As String)
        Me.idField = value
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
    Public Property QuantityPerDuration() As Double
      Get
        Return Me.quantityPerDurationField
      End Get
      Set(value As Double)
        Me.quantityPerDurationField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ModifiedDate() As Date
      Get
        Return Me.modifiedDateField
      End Get
      Set(value As Date)
        Me.modifiedDateField = value
      End Set
    End Property
  End Class

End Namespace
