' Wraps an array of Location so XmlSerializer can read or write it as one element, with each entry
' written as a Location child.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class AssemblyInstanceListResponse
    Inherits System.Object

    ''' <summary>
    ''' The getter hands back this same array rather than a copy, so a caller's edits are seen by
    ''' every later reader.
    ''' </summary>
    Private locationsField() As Location

    ''' <remarks/>
    Public Property Locations() As Location()
      Get
        Return Me.locationsField
      End Get
      Set(value As Location())
        Me.locationsField = value
      End Set
    End Property
  End Class

End Namespace
