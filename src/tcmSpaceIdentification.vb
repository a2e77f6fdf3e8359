' Holds a space's code, name, group and location list for COM callers, and converts them to and
' from the QuantityService SpaceIdentification type. loadFromType fills the object from a service
' reply, and loadToType builds the service form back from it.
Option Explicit On
Option Strict On

Imports System.Runtime.InteropServices
<ClassInterface(ClassInterfaceType.AutoDual)> _
<Guid("889BF780-7B38-4DDD-B4E8-06A2F7166CCB")> _
Public Class tcmSpaceIdentification
 Private _Code As String
 Private _Name As String
 Private _Group As String
 Private proLocationList As tcmLocationList

 ''' <summary>
 ''' The Friend constructor keeps creation inside the assembly, and the fields start as empty
 ''' strings so unset values read as "" rather than Nothing.
 ''' </summary>
 Friend Sub New()
  _Code = ""
  _Name = ""
  _Group = ""
  proLocationList = New tcmLocationList
 End Sub

#Region "Properties"
 Public ReadOnly Property Code As String
  Get
   Code = _Code
  End Get
 End Property

 Public ReadOnly Property Name As String
  Get
   Name = _Name
  End Get
 End Property

 Public ReadOnly Property Group As String
  Get
   Group = _Group
  End Get
 End Property

 Public Property LocationList As tcmLocationList
  Get
   LocationList = proLocationList
  End Get
  Set(value As tcmLocationList)
   proLocationList = value
  End Set
 End Property

#End Region 'Properties

#Region "Functions"
 ''' <summary>
 ''' A null field in the source leaves the current value unchanged, and the result is always True.
 ''' </summary>
 Friend Function loadFromType(voIdentification As QuantityService.SpaceIdentification) As Boolean
  Dim bReturn As Boolean

  bReturn = True

  If IsNothing(voIdentification.Code) = False Then
   _Code = voIdentification.Code
  End If

  If IsNothing(voIdentification.Name) = False Then
   _Name = voIdentification.Name
  End If

  If IsNothing(voIdentification.Group) = False Then
   _Group = voIdentification.Group
  End If


  If IsNothing(voIdentification.Locations) = False Then
   proLocationList.loadFromType(voIdentification.Locations)
  End If

  loadFromType = bReturn
 End Function

 Friend Function loadToType() As QuantityService.SpaceIdentification
  Dim voReturn As New QuantityService.SpaceIdentification

  'Code and Name are required fields
  voReturn.Code = Code
  voReturn.Name = Name
  voReturn.Group = Group


  ' The setter can store Nothing, and in that case Locations is left unset.
  If IsNothing(proLocationList) = False Then
   voReturn.Locations = proLocationList.loadToType
  End If

  loadToType = voReturn
 End Function


#End Region 'Functions

End Class
