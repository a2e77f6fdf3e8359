' Wraps an array of Group as one XML element named Groups, with each entry written as a Group
' child.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class GroupListResponse
    Inherits System.Object

    ''' <summary>
    ''' The array is kept exactly as given: no sorting, no removal of duplicates and no removal of
    ''' Nothing entries happens here.
    ''' </summary>
    Private groupsField() As Group

    ''' <remarks/>
    Public Property Groups() As Group()
      Get
        Return Me.groupsField
      End Get
      Set(value As Group())
        Me.groupsField = value
      End Set
    End Property
  End Class

End Namespace
