' Stand-in for the PhidgetsNET library, which is not to be had here: a small working replacement
' with only the members that the two forms call. It talks to the stand-in service (stubs/DeviceService)
' over TCP, one line a message:
'   to the service:   open <rfid|ifkit> <serial, -1 = any> <password>, then output <index> <0|1>
'   from the service: attach <serial> <version> <outputs> <inputs> <sensors>, error <text>, detach,
'                     tag <id>, input <index> <0|1>, sensor <index> <value>
' Events are raised on the SynchronizationContext that was current when OpenRemoteIP was called.

Public Class AttachEventArgs
    Inherits EventArgs
End Class

Public Class DetachEventArgs
    Inherits EventArgs
End Class

Public Class ErrorEventArgs
    Inherits EventArgs
    Private ReadOnly text As String

    Public Sub New(ByVal text As String)
        Me.text = text
    End Sub

    Public Function getError() As String
        Return text
    End Function
End Class

Public Class TagEventArgs
    Inherits EventArgs
    Private ReadOnly tag As String

    Public Sub New(ByVal tag As String)
        Me.tag = tag
    End Sub

    Public Function getTag() As String
        Return tag
    End Function
End Class

Public Class InputChangeEventArgs
    Inherits EventArgs
    Private ReadOnly index As Integer
    Private ReadOnly state As Boolean

    Public Sub New(ByVal index As Integer, ByVal state As Boolean)
        Me.index = index
        Me.state = state
    End Sub

    Public Function getIndex() As Integer
        Return index
    End Function

    Public Function getState() As Boolean
        Return state
    End Function
End Class

Public Class SensorChangeEventArgs
    Inherits EventArgs
    Private ReadOnly index As Integer
    Private ReadOnly value As Integer

    Public Sub New(ByVal index As Integer, ByVal value As Integer)
        Me.index = index
        Me.value = value
    End Sub

    Public Function getIndex() As Integer
        Return index
    End Function

    Public Function getSensorValue() As Integer
        Return value
    End Function
End Class

''' <summary>One connection to the service for one device: what the reader and the InterfaceKit share.</summary>
Public MustInherit Class Phidget
    Private ReadOnly deviceClass As String
    Private context As SynchronizationContext
    Private client As TcpClient
    Private writer As StreamWriter
    Private attached As Boolean
    Private closed As Boolean
    ''' <summary>What the service said of the device on attach: serial, version, outputs, inputs, sensors.</summary>
    Protected facts() As String

    Public Event Attach(ByVal sender As Object, ByVal e As AttachEventArgs)
    Public Event Detach(ByVal sender As Object, ByVal e As DetachEventArgs)
    Public Event [Error](ByVal sender As Object, ByVal e As ErrorEventArgs)

    Protected Sub New(ByVal deviceClass As String)
        Me.deviceClass = deviceClass
    End Sub

    ''' <summary>Connects to the service at host:port in the background and asks for a device of this class.</summary>
    Public Sub OpenRemoteIP(ByVal host As String, ByVal port As Integer, ByVal serial As Integer, ByVal password As String)
        context = If(SynchronizationContext.Current, New SynchronizationContext())
        Dim listener As New Thread(Sub() Listen(host, port, "open " & deviceClass & " " & serial & " " & password))
        listener.IsBackground = True
        listener.Start()
    End Sub

    Private Sub Listen(ByVal host As String, ByVal port As Integer, ByVal request As String)
        Try
            client = New TcpClient(host, port)
            Dim reader As New StreamReader(client.GetStream())
            writer = New StreamWriter(client.GetStream())
            writer.AutoFlush = True
            writer.WriteLine(request)
            Dim line As String = reader.ReadLine()
            Do While line IsNot Nothing
                Dim words() As String = line.Split(New Char() {" "c}, 2)
                context.Post(Sub() Receive(words(0), If(words.Length > 1, words(1), "")), Nothing)
                line = reader.ReadLine()
            Loop
        Catch ex As Exception
            If Not closed Then
                context.Post(Sub() Receive("error", "The connection to the service at " & host & ":" & port & " failed: " & ex.Message), Nothing)
            End If
        End Try
    End Sub

    Private Sub Receive(ByVal kind As String, ByVal rest As String)
        If closed Then Return
        Select Case kind
            Case "attach"
                facts = rest.Split(" "c)
                attached = True
                RaiseEvent Attach(Me, New AttachEventArgs())
            Case "detach"
                ' The connection stays open after a detach; only Close ends it.
                attached = False
                RaiseEvent Detach(Me, New DetachEventArgs())
            Case "error"
                RaiseEvent [Error](Me, New ErrorEventArgs(rest))
            Case Else
                OnDeviceEvent(kind, rest.Split(" "c))
        End Select
    End Sub

    ''' <summary>Raises the event of a message that only this kind of device sends.</summary>
    Protected MustOverride Sub OnDeviceEvent(ByVal kind As String, ByVal words() As String)

    Public Function GetSerialNumber() As Integer
        Return CInt(facts(0))
    End Function

    Public Function GetNumOutputs() As Integer
        Return CInt(facts(2))
    End Function

    Public Sub SetOutputState(ByVal index As Integer, ByVal state As Boolean)
        If attached Then writer.WriteLine("output " & index & " " & If(state, 1, 0))
    End Sub

    ''' <summary>Ends the connection to the service.</summary>
    Public Sub Close()
        closed = True
        attached = False
        If client IsNot Nothing Then client.Close()
    End Sub
End Class

Public Class PhidgetRFID
    Inherits Phidget

    Public Event Tag(ByVal sender As Object, ByVal e As TagEventArgs)

    Public Sub New()
        MyBase.New("rfid")
    End Sub

    Protected Overrides Sub OnDeviceEvent(ByVal kind As String, ByVal words() As String)
        If kind = "tag" Then RaiseEvent Tag(Me, New TagEventArgs(words(0)))
    End Sub
End Class

Public Class PhidgetInterfaceKit
    Inherits Phidget

    Public Event InputChange(ByVal sender As Object, ByVal e As InputChangeEventArgs)
    Public Event SensorChange(ByVal sender As Object, ByVal e As SensorChangeEventArgs)

    Public Sub New()
        MyBase.New("ifkit")
    End Sub

    Public Function GetDeviceVersion() As Integer
        Return CInt(facts(1))
    End Function

    Public Function GetNumInputs() As Integer
        Return CInt(facts(3))
    End Function

    Public Function GetNumSensors() As Integer
        Return CInt(facts(4))
    End Function

    Protected Overrides Sub OnDeviceEvent(ByVal kind As String, ByVal words() As String)
        If kind = "input" Then RaiseEvent InputChange(Me, New InputChangeEventArgs(CInt(words(0)), words(1) = "1"))
        If kind = "sensor" Then RaiseEvent SensorChange(Me, New SensorChangeEventArgs(CInt(words(0)), CInt(words(1))))
    End Sub
End Class
