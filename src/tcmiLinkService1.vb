Imports System.ComponentModel

Imports VelroLio.XMLSettingsService
Imports VelroLio.iLinkService

''' <summary>
''' Exposes calculation calls that delegate to moBaseService, which this class inherits rather than
''' declares.
''' </summary>
Public Class tcmiLinkService1
    Inherits internalServiceBaseClass

#Region " Constructors "

    ''' <summary>
    ''' Being Friend, this constructor lets only code in the same assembly create instances.
    ''' </summary>
    Friend Sub New()

    End Sub

#End Region

#Region " iLink Calculation Functions "

    ''' <summary>
    ''' Chooses an expansion option from Description, passes it with CalculationID and
    ''' AssemblyTemplateType unchanged to the base service, and returns that tcmResult as is.
    ''' </summary>
    Public Function getAssemblyQuantityTemplateList(CalculationID As String, AssemblyTemplateType As String, Description As Boolean) As tcmResult

        Dim liExpansionOption As Integer

        ' The service gets names and descriptions only when they are requested.
        If Description Then
            liExpansionOption = AssemblyExpansionOption.TemplateWithinNameWithinCostInstanceGeoDetailWithinAlt
        Else
            liExpansionOption = AssemblyExpansionOption.TemplateWithinCostInstanceGeoDetailWithinAlt
        End If

        Return Me.moBaseService.getAssemblyQuantityTemplateList(CalculationID, AssemblyTemplateType, liExpansionOption)

    End Function


#End Region

End Class
