Imports System.ComponentModel

Imports VelroLio.XMLSettingsService
Imports VelroLio.iLinkService

Public Class tcmiLinkService1
    Inherits internalServiceBaseClass

#Region " Constructors "

    Friend Sub New()

    End Sub

#End Region

#Region " iLink Calculation Functions "

    Public Function getAssemblyQuantityTemplateList(CalculationID As String, AssemblyTemplateType As String, Description As Boolean) As tcmResult

        Dim liProjection As Integer

        ' The service gets projection 15 when descriptions are requested and 7 when they are not.
        If Description Then
            liProjection = 15
        Else
            liProjection = 7
        End If

        Return Me.moBaseService.getAssemblyQuantityTemplateList(CalculationID, AssemblyTemplateType, liProjection)

    End Function


#End Region

End Class
