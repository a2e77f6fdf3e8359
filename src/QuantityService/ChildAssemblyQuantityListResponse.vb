' Has the same shape as AssemblyQuantityListResponse, an array of AssemblyComposite under one
' element. It is kept as a separate type so it maps to its own XML type name.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Class ChildAssemblyQuantityListResponse
    Inherits System.Object

    ''' <summary>
    ''' The array is stored and returned by reference, with no copying and no filtering of Nothing
    ''' entries.
    ''' </summary>
    Private assemblyCompositesField() As AssemblyComposite

    ''' <remarks/>
    Public Property AssemblyComposites() As AssemblyComposite()
      Get
        Return Me.assemblyCompositesField
      End Get
      Set(value As AssemblyComposite())
        Me.assemblyCompositesField = value
      End Set
    End Property
  End Class

End Namespace
