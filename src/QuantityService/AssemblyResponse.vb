' Returns a single AssemblyInstance rather than a list, mapped by XmlSerializer to one child
' element of the response in the schema namespace set on the class.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class AssemblyResponse

    Inherits System.Object

    ''' <summary>
    ''' Nothing when the response carries no instance element, so callers reading AssemblyInstance
    ''' must test for that before using it.
    ''' </summary>
    Private assemblyInstanceField As AssemblyInstance

    ''' <remarks/>

    Public Property AssemblyInstance() As AssemblyInstance
      Get
        Return Me.assemblyInstanceField
      End Get
      Set(value As AssemblyInstance)
        Me.assemblyInstanceField = value
      End Set
    End Property
  End Class


End Namespace
