' Reports a version as three Integer parts. They are written as child elements rather than
' attributes because the properties carry no XmlAttributeAttribute.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class VersionResponse

    Inherits System.Object

    ''' <summary>
    ''' Each part defaults to 0 when its element is missing, so a reply without Minor looks like
    ''' minor version 0. Ordering compares Major, then Minor, then Patch: 2.10.0 is newer than 2.9.5
    ''' because 10 is greater than 9, which a text comparison would get wrong.
    ''' </summary>
    Private majorField As Integer

    Private minorField As Integer

    Private patchField As Integer

    '''<remarks/>
    Public Property Major() As Integer
      Get
        Return Me.majorField
      End Get
      Set(value As Integer)
        Me.majorField = value
      End Set
    End Property

    '''<remarks/>
    Public Property Minor() As Integer
      Get
        Return Me.minorField
      End Get
      Set(value As Integer)
        Me.minorField = value
      End Set
    End Property

    '''<remarks/>
    Public Property Patch() As Integer
      Get
        Return Me.patchField
      End Get
      Set(value As Integer)
        Me.patchField = value
      End Set
    End Property
  End Class


End Namespace
