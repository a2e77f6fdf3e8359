' Carries the reply to setting external data: one Name string, which XML serialization reads and
' writes through the Name property under the type's XML namespace.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class setExternalDataResponse
    Inherits System.Object

    ''' <summary>
    ''' Stays Nothing until Name is set, because the class gives it no default.
    ''' </summary>
    Private nameField As String

    '''<remarks/>
    Public Property Name() As String
      Get
        Return Me.nameField
      End Get
      Set(value As String)
        Me.nameField = value
      End Set
    End Property
  End Class

End Namespace
