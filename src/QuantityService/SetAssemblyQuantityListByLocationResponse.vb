Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class SetAssemblyQuantityListByLocationResponse
    Inherits System.Object

    ''' <summary>
    ''' The array is serialized as a child element holding one AssemblyInstance per item, and
    ''' Nothing leaves the element out. Its contents are whatever was assigned, with no filtering
    ''' here.
    ''' </summary>
    Private rejectedAssemblyInstanceListField() As AssemblyInstance

    ''' <remarks/>
    Public Property RejectedAssemblyInstanceList() As AssemblyInstance()
      Get
        ' The getter returns the stored array itself, so edits to its items change this response.
        Return Me.rejectedAssemblyInstanceListField
      End Get
      Set(value As AssemblyInstance())
        Me.rejectedAssemblyInstanceListField = value
      End Set
    End Property
  End Class

End Namespace
