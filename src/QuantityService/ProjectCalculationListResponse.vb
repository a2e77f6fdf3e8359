' Wraps an array of Calculation under one XML element named Calculations. The property carries no
' XmlAttributeAttribute, so it maps to a child element rather than to an attribute.
Imports System.ComponentModel

Namespace QuantityService

    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
    Partial Public Class ProjectCalculationListResponse
        Inherits System.Object

        ''' <summary>
        ''' Stored by reference. Nothing means there was no Calculations element, while a
        ''' zero-length array means the element had no children.
        ''' </summary>
        Private calculationsField() As Calculation

        Public Property Calculations() As Calculation()
            Get
                Return Me.calculationsField
            End Get
            Set(value As Calculation())
                Me.calculationsField = value
            End Set
        End Property
    End Class

End Namespace
