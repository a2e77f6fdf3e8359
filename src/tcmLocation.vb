' A COM-visible wrapper for a quantity service Location. It holds code, order, description and
' child wrappers for quantity, an assembly instance, an assembly instance list and a space
' identification. loadFromType copies a service Location into these fields and hands each nested
' part to that child's own loadFromType. loadToType builds a new Location from code, description,
' quantity, assembly instance list and space identification only, so ID, ParentLocationID, Order
' and AssemblyInstance do not appear in the rebuilt object.
Imports System.Runtime.InteropServices
Imports VelroLio.QuantityService

<Guid("4948A753-5AF1-4468-987E-226B677D5597"), ClassInterface(ClassInterfaceType.AutoDual)> _
Public Class tcmLocation
    Private _ID As String
    Private _Code As String
    Private _ParentLocationID As String
    Private _Description As String
    ''' <summary>
    ''' The child wrappers are created with the object, so their properties return an instance until
    ''' a setter assigns Nothing.
    ''' </summary>
    Private proAssemblyInstance As New tcmAssemblyInstance
    Private proQuantity As New tcmQuantity
    Private proAssemblyInstanceList As New tcmAssemblyInstanceList
    Private proSpaceIdentification As New tcmSpaceIdentification
    ''' <summary>
    ''' Stays 0 until loadFromType supplies a value.
    ''' </summary>
    Private _Order As Integer

    Public Sub New()
        _ID = ""
        _Code = ""
        _ParentLocationID = ""
        _Description = ""
    End Sub
    Public ReadOnly Property ID() As String
        Get
            ID = _ID
        End Get
    End Property
    Public ReadOnly Property ParentLocationID() As String
        Get
            ParentLocationID = _ParentLocationID
        End Get
    End Property
    Public Property Code() As String
        Set(ByVal value As String)
            _Code = value
        End Set
        Get
            Code = _Code
        End Get
    End Property
    Public ReadOnly Property Order() As Integer
        Get
            Order = _Order
        End Get
    End Property

    Public Property Description() As String
        Get
            Description = _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Public ReadOnly Property AssemblyInstance() As tcmAssemblyInstance
        Get
            AssemblyInstance = proAssemblyInstance
        End Get
    End Property


    ''' <summary>
    ''' The setter replaces the instance. Later calls to loadFromType fill whichever instance is
    ''' current at that time.
    ''' </summary>
    Public Property Quantity() As tcmQuantity
        Get
            Quantity = proQuantity
        End Get
        Set(ByVal value As tcmQuantity)
            proQuantity = value
        End Set
    End Property
    Public ReadOnly Property AssemblyInstanceList() As tcmAssemblyInstanceList
        Get
            AssemblyInstanceList = proAssemblyInstanceList
        End Get
    End Property

    Public Property SpaceIdentification() As tcmSpaceIdentification
        Get
            SpaceIdentification = proSpaceIdentification
        End Get
        Set(ByVal value As VelroLio.tcmSpaceIdentification)
            proSpaceIdentification = value
        End Set
    End Property

    ''' <summary>
    ''' Each field is overwritten only when the source supplies a value; missing parts keep their
    ''' earlier or default contents. Nested parts are loaded into the existing child instances
    ''' rather than replaced. The result is always True.
    ''' </summary>
    Friend Function loadFromType(ByVal voLocation As Location) As Boolean
        loadFromType = True
        If Not IsNothing(voLocation.Code) Then _Code = voLocation.Code
        If Not IsNothing(voLocation.Order) Then _Order = voLocation.Order

        If Not IsNothing(voLocation.Description) Then _Description = voLocation.Description
        If Not IsNothing(voLocation.Quantity) Then
            proQuantity.loadFromType(voLocation.Quantity)
        End If
        If Not IsNothing(voLocation.AssemblyInstance) Then
            proAssemblyInstance.loadFromType(voLocation.AssemblyInstance)
        End If
        If Not IsNothing(voLocation.AssemblyInstanceList) Then
            proAssemblyInstanceList.loadFromType(voLocation.AssemblyInstanceList)
        End If
        If Not IsNothing(voLocation.SpaceIdentification) Then
            proSpaceIdentification.loadFromType(voLocation.SpaceIdentification)
        End If
    End Function

    ''' <summary>
    ''' Each call returns a fresh Location. The Nothing checks cover the case where a caller has set
    ''' Quantity or SpaceIdentification to Nothing through the setters.
    ''' </summary>
    Friend Function loadToType() As Location
        loadToType = New Location
        With loadToType
            .Code = Code
            .Description = Description
            If Not IsNothing(Quantity) Then
                loadToType.Quantity = Quantity.loadToType()
            End If
            If Not IsNothing(AssemblyInstanceList) Then
                loadToType.AssemblyInstanceList = AssemblyInstanceList.loadToType()
            End If
            If Not IsNothing(SpaceIdentification) Then
                loadToType.SpaceIdentification = SpaceIdentification.loadToType()
            End If
        End With
    End Function

End Class
