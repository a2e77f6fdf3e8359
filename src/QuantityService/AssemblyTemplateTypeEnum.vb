Imports System.ComponentModel

Namespace QuantityService

  ''' <remarks/>
  <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
   System.SerializableAttribute(), _
   System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
  Public Enum AssemblyTemplateTypeEnum

    ''' <remarks/>
    BUILDINGELEMENT

    ''' <remarks/>
    COMPONENT
  End Enum

End Namespace
