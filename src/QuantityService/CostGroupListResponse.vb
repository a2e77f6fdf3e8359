' Wraps an array of CostGroup for XmlSerializer. The property carries no XmlAttributeAttribute, so
' it maps to a child element named CostGroups rather than to an attribute.
Imports System.ComponentModel

Namespace QuantityService

    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
    Partial Public Class CostGroupListResponse
        Inherits System.Object

        ''' <summary>
        ''' Stored and returned by reference. Nothing means no CostGroups element was read, or none
        ''' will be written.
        ''' </summary>
        Private costGroupsField() As CostGroup

        Public Property CostGroups() As CostGroup()
            Get
                Return Me.costGroupsField
            End Get
            Set(value As CostGroup())
                Me.costGroupsField = value
            End Set
        End Property
    End Class

End Namespace
