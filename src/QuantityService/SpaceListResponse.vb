' Wraps an array of SpaceIdentification as one XML element named Spaces. The property name, not
' the element type, sets that element name.
Imports System.ComponentModel

Namespace QuantityService
  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class SpaceListResponse
      Inherits System.Object

      ''' <summary>
      ''' Nothing when Spaces is absent, and otherwise the array is kept and returned by reference.
      ''' </summary>
      Private spacesField() As SpaceIdentification

      ''' <remarks/>
      Public Property Spaces() As SpaceIdentification()
          Get
              Return Me.spacesField
          End Get
          Set(value As SpaceIdentification())
              Me.spacesField = value
          End Set
      End Property

  End Class

End Namespace
