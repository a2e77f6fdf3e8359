' Like ProjectList2Response, except that its array is of Project2 rather than Project, so the
' child elements follow the Project2 type instead.
Imports System.ComponentModel

Namespace QuantityService


  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectList3Response

    Inherits System.Object

    ''' <summary>
    ''' Nothing when the Projects element is absent, while an empty element yields a zero-length
    ''' array.
    ''' </summary>
    Private projectsField() As Project2

    ''' <remarks/>
    Public Property Projects() As Project2()
      Get
        Return Me.projectsField
      End Get
      Set(value As Project2())
        Me.projectsField = value
      End Set
    End Property
  End Class

End Namespace
