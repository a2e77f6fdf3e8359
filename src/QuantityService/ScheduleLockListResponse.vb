' Carries a list of schedule locks as XML. ScheduleLockListResponse wraps an array of
' ScheduleLock, and each ScheduleLock records which project it concerns and who locked and checked
' it out when, all as XML attributes. XmlSerializer creates one ScheduleLock per child element and
' fills it through the setters; no logic here grants, releases or checks a lock.
Imports System.ComponentModel

Namespace QuantityService

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
Partial Public Class ScheduleLockListResponse
  Inherits System.Object

  ''' <summary>
  ''' The brackets around ScheduleLocks on the property only escape the identifier, so the XML
  ''' element name is still ScheduleLocks.
  ''' </summary>
  Private scheduleLocksField() As ScheduleLock

  '''<remarks/>
  Public Property [ScheduleLocks]() As ScheduleLock()
    Get
      Return Me.scheduleLocksField
    End Get
    Set(value As ScheduleLock())
      Me.scheduleLocksField = value
    End Set
  End Property
End Class
''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
Partial Public Class ScheduleLock
  Inherits System.Object

  ''' <summary>
  ''' The project is identified by the numeric ProjectID together with number, version and name held
  ''' as text, and nothing keeps these copies in step with the Project data.
  ''' </summary>
  Private projectIDField As Long

  Private projectNumberField As String

  Private projectVersionField As String

  Private projectNameField As String

  ''' <summary>
  ''' The lock and the checkout each have a date and a user. A Date missing from the XML reads as
  ''' the minimum Date value, which is how an absent date shows up here.
  ''' </summary>
  Private lockedDateField As Date

  Private lockedByField As String

  ''' <summary>
  ''' CheckoutDate and CheckoutBy are stored apart from the lock pair, so a record may carry a lock
  ''' without a checkout or the reverse; nothing here ties them together.
  ''' </summary>
  Private checkoutDateField As Date

  Private checkoutByField As String

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
  Public Property ProjectID() As Long
    Get
      Return Me.projectIDField
    End Get
    Set(value As Long)
      Me.projectIDField = value
    End Set
  End Property

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
  Public Property ProjectNumber() As String
    Get
      Return Me.projectNumberField
    End Get
    Set(value As String)
      Me.projectNumberField = value
    End Set
  End Property

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
  Public Property ProjectVersion() As String
    Get
      Return Me.projectVersionField
    End Get
    Set(value As String)
      Me.projectVersionField = value
    End Set
  End Property

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
  Public Property ProjectName() As String
    Get
      Return Me.projectNameField
    End Get
    Set(value As String)
      Me.projectNameField = value
    End Set
  End Property

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
  Public Property LockedDate() As Date
    Get
      Return Me.lockedDateField
    End Get
    Set(value As Date)
      Me.lockedDateField = value
    End Set
  End Property

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
  Public Property LockedBy() As String
    Get
      Return Me.lockedByField
    End Get
    Set(value As String)
      Me.lockedByField = value
    End Set
  End Property

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
  Public Property CheckoutDate() As Date
    Get
      Return Me.checkoutDateField
    End Get
    Set(value As Date)
      Me.checkoutDateField = value
    End Set
  End Property

  '''<remarks/>
  <System.Xml.Serialization.XmlAttribute()> _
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
