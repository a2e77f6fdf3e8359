Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class AssemblyIdentification
    Inherits System.Object

    ''' <summary>
    ''' Serialized as the AssemblyClass attribute, not as a child element, because the property
    ''' carries XmlAttribute.
    ''' </summary>
    Private assemblyClassField As String

    ''' <remarks/>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property AssemblyClass() As String
      Get
        Return Me.assemblyClassField
      End Get
      Set(value As String)
        ' Stored without checks. When the value is Nothing, the attribute is left out on output.
        Me.assemblyClassField = value
      End Set
    End Property
  End Class

End Namespace
