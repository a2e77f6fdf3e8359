' Records each SOAP request and response by putting a MemoryStream between the framework and the
' real message stream. After serialization the buffered request is parsed, kept as text, copied
' out to the real stream and logged. Before deserialization the real stream is copied into the
' buffer, parsed, kept and logged. Logged text is cut to 900 characters.
Option Strict On
Option Explicit On

Imports System.IO
Imports System.Web.Services.Protocols
Imports System.Xml

Public Class TraceExtension
 Inherits SoapExtension

 Dim originalStream As Stream
 Dim internalStream As Stream

 ''' <summary>
 ''' Runs before ProcessMessage and sets both fields that every later stage uses.
 ''' </summary>
 Public Overrides Function ChainStream(ByVal stream As Stream) As Stream
  originalStream = stream
  internalStream = New MemoryStream
  Return internalStream
 End Function

 Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
  Dim xmlDocument As XmlDocument

  Select Case message.Stage
   Case SoapMessageStage.BeforeSerialize
   Case SoapMessageStage.AfterSerialize

    internalStream.Position = 0
    xmlDocument = New XmlDocument
    xmlDocument.Load(internalStream)
    modLastRequest = xmlDocument.OuterXml
    internalStream.Position = 0

    ' Without this copy the request never reaches the real stream.
    CopyStream(internalStream, originalStream)
    internalStream.Position = 0
    clsBWriteLog.WriteToLog(vbCrLf & Now & vbTab & "Request: " & Left(modLastRequest, 900))

   Case SoapMessageStage.BeforeDeserialize

    CopyStream(originalStream, internalStream)
    ' Rewinding lets the deserializer read the buffered response from its first byte.
    internalStream.Position = 0

    xmlDocument = New XmlDocument
    xmlDocument.Load(internalStream)
    modLastResponse = xmlDocument.OuterXml
    internalStream.Position = 0

    clsBWriteLog.WriteToLog(Now & vbTab & "Response: " & Left(modLastResponse, 900) & vbCrLf)
   Case SoapMessageStage.AfterDeserialize
  End Select

 End Sub

 Private Sub CopyStream(fromStream As Stream, toStream As Stream)
  Try
   Dim reader = New StreamReader(fromStream)
   Dim writer = New StreamWriter(toStream)
   ' WriteLine appends a newline after the copied text.
   writer.WriteLine(reader.ReadToEnd)
   writer.Flush()

  Catch ex As Exception
   ' A failed read or write of the message fails the call with its own error.
   Throw
  End Try
 End Sub

 Public Overrides Function GetInitializer(ByVal serviceType As Type) As Object
 End Function

 Public Overrides Function GetInitializer(ByVal methodInfo As LogicalMethodInfo, _
   ByVal attribute As SoapExtensionAttribute) As Object
 End Function

 Public Overrides Sub Initialize(ByVal initializer As Object)
 End Sub

End Class
