' Wraps an array of Location as one XML element named Locations, with each entry written as a
' Location child.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")>
  Partial Public Class LocationListResponse
    Inherits System.Object

    ''' <summary>
    ''' Returned by reference, so sorting or editing it in place changes what every other holder of
    ''' this response sees.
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
