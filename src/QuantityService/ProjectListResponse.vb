' Holds an array of Project as one Projects element. Leaving out the Inherits line changes
' nothing, since every class already derives from System.Object.
Imports System.ComponentModel

Namespace QuantityService

    ''' <remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.altalin.com/Schemas/tcmXML_1.0")> _
    Partial Public Class ProjectListResponse

        ''' <summary>
        ''' The array is kept and returned by reference with no copy, so every caller shares it.
        ''' </summary>
        Private projectsField() As Project

        Public Property Projects() As Project()
            Get
                Return Me.projectsField
            End Get
            Set(value As Project())
                Me.projectsField = value
            End Set
        End Property

    End Class

End Namespace
