' Mirrors a service AssemblyInstance as a COM-visible object: text fields plus a quantity, a
' location list and a list of child instances. loadFromType copies a service object into this one,
' and loadToType builds a fresh service object from it. The child list holds more
' tcmAssemblyInstance objects, so both methods recurse as deep as the nesting in the data goes.
' The child objects are created with the instance and start out non-Nothing.
Imports System.Runtime.InteropServices
Imports System.Web.Services
Imports VelroLio.QuantityService

<ClassInterface(ClassInterfaceType.AutoDual), _
 Guid("9B937E8C-6C13-45AD-BEF8-6B4F862E3290")> _
Public Class tcmAssemblyInstance

    Private _ID As String
    Private _AssemblyType As String
    Private _TemplateID As String
    Private _HasChildren As Boolean
    Private proQuantity As New tcmQuantity
    Private proLocationList As New tcmLocationList
    Private proAssemblyInstanceList As New tcmAssemblyInstanceList


    ''' <summary>
    ''' Strings start as "" rather than Nothing, so readers and loadToType see "" for any field that
    ''' was never loaded.
    ''' </summary>
    Public Sub New()

        _AssemblyType = ""
        _TemplateID = ""
        _ID = ""

    End Sub

    Public ReadOnly Property ID As String
        Get
            ID = _ID
        End Get
    End Property

    Public Property AssemblyType As String
        Get
            AssemblyType = _AssemblyType
        End Get
        Set(ByVal value As String)
            _AssemblyType = value
        End Set
    End Property

    Public Property TemplateID As String
        Get
            TemplateID = _TemplateID
        End Get
        Set(ByVal value As String)
            _TemplateID = value
        End Set
    End Property

    Public ReadOnly Property hasChildren As Boolean
        Get
            hasChildren = _HasChildren
        End Get
    End Property

    Public Property Quantity As tcmQuantity
        Get
            Quantity = proQuantity
        End Get
        Set(ByVal value As tcmQuantity)
            proQuantity = value
        End Set
    End Property

    Public Property LocationList As tcmLocationList
        Get
            LocationList = proLocationList
        End Get
        Set(ByVal value As tcmLocationList)
            proLocationList = value
        End Set
    End Property

    Public Property AssemblyInstanceList As tcmAssemblyInstanceList
        Get
            AssemblyInstanceList = proAssemblyInstanceList
        End Get
        Set(ByVal value As tcmAssemblyInstanceList)
            proAssemblyInstanceList = value
        End Set
    End Property

    ''' <summary>
    ''' A field in the source overwrites local state only when it is not Nothing. A Nothing field
    ''' keeps its current value, so loading onto a used object can mix old and new data. Child
    ''' objects are filled in place, not replaced. The result is True on every path.
    ''' </summary>
    Friend Function loadFromType(ByVal voAssemblyInstance As AssemblyInstance) As Boolean

        Dim loRet = True

        If Not IsNothing(voAssemblyInstance.AssemblyType) Then
            _AssemblyType = voAssemblyInstance.AssemblyType
        End If
        If Not IsNothing(voAssemblyInstance.TemplateID) Then
            _TemplateID = voAssemblyInstance.TemplateID
        End If
        If Not IsNothing(voAssemblyInstance.Quantity) Then
            proQuantity.loadFromType(voAssemblyInstance.Quantity)
        End If
        If Not IsNothing(voAssemblyInstance.Locations) Then
            proLocationList.loadFromType(voAssemblyInstance.Locations)
        End If
        If Not IsNothing(voAssemblyInstance.AssemblyInstanceList) Then
            proAssemblyInstanceList.loadFromType(voAssemblyInstance.AssemblyInstanceList)
        End If

        Return loRet

    End Function

    ''' <summary>
    ''' Writes TemplateID and converts each child object that is not Nothing. The Nothing checks
    ''' matter because the public setters let callers assign Nothing. Only these four members are
    ''' written, so AssemblyType and ID do not appear in the result.
    ''' </summary>
    Friend Function loadToType() As AssemblyInstance

        Dim aAssemblyInstance As New AssemblyInstance
        aAssemblyInstance.TemplateID = _TemplateID

        If Not IsNothing(proQuantity) Then
            aAssemblyInstance.Quantity = proQuantity.loadToType
        End If
        If Not IsNothing(proLocationList) Then
            aAssemblyInstance.Locations = proLocationList.loadToType
        End If
        If Not IsNothing(proAssemblyInstanceList) Then
            aAssemblyInstance.AssemblyInstanceList = proAssemblyInstanceList.loadToType
        End If
        Return aAssemblyInstance

    End Function

End Class
