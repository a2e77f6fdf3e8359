' Attribute that attaches TraceExtension to a web method, with a settable priority that orders it
' among other SOAP extensions.
Imports System.Web.Services.Protocols
Public Class TraceExtensionAttribute
 Inherits SoapExtensionAttribute

 Public Overrides ReadOnly Property ExtensionType() As System.Type
  Get
   Return GetType(TraceExtension)
  End Get
 End Property
 Private _Priority As Integer

 Public Overrides Property Priority() As Integer
  Get
   Return _Priority
  End Get
  Set(ByVal value As Integer)
   _Priority = value
  End Set
 End Property
End Class
