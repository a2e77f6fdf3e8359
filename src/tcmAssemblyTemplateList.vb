' An ordered collection of tcmAssemblyTemplate objects that converts service AssemblyTemplate
' arrays into wrappers and back. Loading hands each element to tcmAssemblyTemplate.loadFromType.
' The reverse conversion happens here, field by field, from the wrappers' public properties.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), Guid("CD9085E1-980E-477A-8EE3-A3690A8F5886")> _
Public Class tcmAssemblyTemplateList
    Implements Collections.IEnumerable

    Private prcAssemblyTemplates As New Collection

    Default Public ReadOnly Property Item(ByVal Index) As tcmAssemblyTemplate
        Get
            Item = prcAssemblyTemplates.Item(Index)
        End Get
    End Property

    Public Function Count() As Integer
        Count = prcAssemblyTemplates.Count
    End Function

    Public Function GetEnumerator() As System.Collections.IEnumerator _
                            Implements System.Collections.IEnumerable.GetEnumerator


        GetEnumerator = New SBCollectionEnumerator(prcAssemblyTemplates)

    End Function

    Public Sub Add(ByVal AssemblyTemplate As tcmAssemblyTemplate)
        prcAssemblyTemplates.Add(AssemblyTemplate)
    End Sub

    ''' <summary>
    ''' Appends one wrapper per element without clearing the list. The array must not be Nothing.
    ''' </summary>
    Friend Function loadFromType(ByVal voAssemblyTemplates() As AssemblyTemplate) As Boolean

        Dim loRet As Boolean = True

        Dim clsAssTmplt As AssemblyTemplate
        For Each clsAssTmplt In voAssemblyTemplates
            Dim loAssTmplt As New tcmAssemblyTemplate
            loAssTmplt.loadFromType(clsAssTmplt)
            Me.prcAssemblyTemplates.Add(loAssTmplt)
        Next

        Return loRet

    End Function

    ''' <summary>
    ''' Converts back to service templates. Only ID, TemporaryID, AssemblyType, identification,
    ''' classification, quantity template, description, the simple and complex cost templates and
    ''' the groups are sent. Cost and labor template are not.
    ''' </summary>
    Friend Function loadToType() As AssemblyTemplate()

        ' i starts at -1 and is raised before each store, so elements land at 0 through Count - 1.
        ' An empty list returns a zero-length array.
        Dim i As Integer = -1
        Dim loAssTmplt As New AssemblyTemplate
        Dim loRet(prcAssemblyTemplates.Count - 1) As AssemblyTemplate
        Dim lbUseClassRef As Boolean

        For Each clsAssTmplt As tcmAssemblyTemplate In prcAssemblyTemplates
            i = i + 1
            ' A fresh AssemblyTemplate is made on each pass, so no two array slots share one
            ' object.
            loAssTmplt = New AssemblyTemplate
            ' A blank or whitespace-only ID is sent as 0. For example, "  " trims to length 0 and
            ' is sent as 0, while "42" is sent as it is.
            If Len(Trim(clsAssTmplt.ID)) > 0 Then
                loAssTmplt.ID = clsAssTmplt.ID
            Else
                loAssTmplt.ID = 0
            End If
            loAssTmplt.TemporaryID = clsAssTmplt.TemporaryID
            loAssTmplt.AssemblyType = clsAssTmplt.AssemblyType
            ' The classification that is sent prefers the identification's Class. If Class is not
            ' empty, it becomes the ReferencedItem and the template's own ClassificationReference
            ' is ignored. Otherwise, or when there is no identification, lbUseClassRef selects the
            ' ClassificationReference. For example, Class "A" with reference "B" sends "A", and
            ' Class "" with reference "B" sends "B".
            If Not IsNothing(clsAssTmplt.Identification) Then
                loAssTmplt.AssemblyIdentification = clsAssTmplt.Identification.loadToType
                If clsAssTmplt.Identification.Class <> "" Then
                    lbUseClassRef = False
                    loAssTmplt.ClassificationReference = New ClassificationReference
                    loAssTmplt.ClassificationReference.ReferencedItem = clsAssTmplt.Identification.Class
                Else
                    lbUseClassRef = True
                End If
            Else
                lbUseClassRef = True
            End If
            If lbUseClassRef AndAlso Not IsNothing(clsAssTmplt.ClassificationReference) Then
                loAssTmplt.ClassificationReference = New ClassificationReference
                loAssTmplt.ClassificationReference.ReferencedItem = clsAssTmplt.ClassificationReference.ReferencedItem
            End If
            If Not IsNothing(clsAssTmplt.QuantityTemplate) Then
                loAssTmplt.QuantityTemplate = clsAssTmplt.QuantityTemplate.loadToType
            End If
            loAssTmplt.Description = clsAssTmplt.Description
            If Not IsNothing(clsAssTmplt.SimpleCostTemplate) Then
                loAssTmplt.SimpleCostTemplate = clsAssTmplt.SimpleCostTemplate.loadToType
            End If
            If Not IsNothing(clsAssTmplt.ComplexCostTemplate) Then
                loAssTmplt.ComplexCostTemplate = clsAssTmplt.ComplexCostTemplate.loadToType
            End If
            ' GroupList needs no Nothing check, because each template creates it on construction
            ' and it has no setter.
            loAssTmplt.Groups = clsAssTmplt.GroupList.loadToType
            loRet(i) = loAssTmplt
            loAssTmplt = Nothing
        Next

        Return loRet

    End Function

End Class
