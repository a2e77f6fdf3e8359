Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectSchedule
    Inherits System.Object

    ''' <summary>
    ''' Every Date attribute in this class is emitted on each serialization. A field that was never
    ''' set goes out as DateTime.MinValue, so a reader cannot tell "unset" from that value.
    ''' </summary>
    Private tenderDateField As Date

    ''' <summary>
    ''' The start and end dates are stored independently; nothing in this class keeps the end after
    ''' the start.
    ''' </summary>
    Private constructionStartDateField As Date

    Private constructionEndDateField As Date

    ''' <summary>
    ''' This flag is separate from the dates. It is written as "true" or "false" whatever the
    ''' construction dates hold, and the two are not kept in step here.
    ''' </summary>
    Private constructionScheduledField As Boolean

    ''' <summary>
    ''' LockedDate and LockedBy are separate fields, and setting one neither sets nor clears the
    ''' other. A Nothing LockedBy drops its attribute while LockedDate still appears, as
    ''' DateTime.MinValue if unset.
    ''' </summary>
    Private lockedDateField As Date

    Private lockedByField As String

    ''' <summary>
    ''' The checkout pair behaves like the lock pair, and nothing here links the lock fields to the
    ''' checkout fields.
    ''' </summary>
    Private checkoutDateField As Date

    ''' <summary>
    ''' A Nothing CheckoutBy is left out of the output, but CheckoutDate is still written.
    ''' </summary>
    Private checkoutByField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TenderDate() As Date
      Get
        Return Me.tenderDateField
      End Get
      Set(value As Date)
        Me.tenderDateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ConstructionStartDate() As Date
      Get
        Return Me.constructionStartDateField
      End Get
      Set(value As Date)
        Me.constructionStartDateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ConstructionEndDate() As Date
      Get
        Return Me.constructionEndDateField
      End Get
      Set(value As Date)
        Me.constructionEndDateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ConstructionScheduled() As Boolean
      Get
        Return Me.constructionScheduledField
      End Get
      Set(value As Boolean)
        Me.constructionScheduledField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property LockedDate() As Date
      Get
        Return Me.lockedDateField
      End Get
      Set(value As Date)
        Me.lockedDateField = value
      End Set
    End Property

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property LockedBy() As String
      Get
        Return Me.lockedByField
      End Get
      Set(value As String)
        Me.lockedByField = value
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

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CheckoutBy() As String
      Get
        Return Me.checkoutByField
      End Get
      Set(value As String)
        Me.checkoutByField = value
      End Set
    End Property
  End Class

End Namespace
