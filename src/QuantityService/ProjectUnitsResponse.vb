' Wraps an array of UnitDefinition under one UnitDefinitions element, where each entry gives a
' code, a type and a name as XML attributes.
Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Diagnostics.DebuggerStepThroughAttribute(), _
   System.ComponentModel.DesignerCategoryAttribute("code"), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Partial Public Class ProjectUnitsResponse
      Inherits System.Object

      ''' <summary>
      ''' Nothing if the element is absent. Entries keep document order and are not indexed by
      ''' UnitCode, so a lookup by code needs a scan or a dictionary built by the caller.
      ''' </summary>
      Private unitDefinitionsField() As UnitDefinition

      ''' <remarks/>
      Public Property UnitDefinitions() As UnitDefinition()
          Get
              Return Me.unitDefinitionsField
          End Get
          Set(value As UnitDefinition())
              Me.unitDefinitionsField = value
          End Set
      End Property
  End Class

End Namespace
