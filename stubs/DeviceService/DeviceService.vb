' Stand-in for the network service with an RFID reader and an InterfaceKit plugged in: no service and
' no device is rebuilt here. It listens on this machine and talks the line protocol of the PhidgetsNET
' replacement (stubs/PhidgetsNET). What the devices do is typed on standard input, one command a line.
' Start: DeviceService.exe [port, 5001] [password, pass]

''' <summary>A device plugged into the service, and the state of its digital outputs.</summary>
Public Class Device
    Public Name As String
    Public Serial As Integer
    Public Version As Integer
    Public Outputs() As Boolean
    Public Inputs As Integer
    Public Sensors As Integer
End Class

Public Class Service
    Public Password As String
    Public ReadOnly Rfid As New Device With {.Name = "rfid", .Serial = 40123, .Version = 206, .Outputs = New Boolean(3) {}}
    Public ReadOnly Ifkit As New Device With {.Name = "ifkit", .Serial = 70456, .Version = 825, .Outputs = New Boolean(7) {}, .Inputs = 8, .Sensors = 8}
    ''' <summary>The connected clients, each with the device that it opened.</summary>
    Public ReadOnly Clients As New Dictionary(Of StreamWriter, Device)
    Private ReadOnly listener As TcpListener

    Public Sub New(ByVal port As Integer, ByVal password As String)
        Me.Password = password
        ' Only clients on this same machine can connect, because the listener is bound to the
        ' loopback address. The Phidget web service, which OpenRemoteIP targets, is meant to be
        ' reached from other machines on the network.
        listener = New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Dim accepter As New Thread(AddressOf Accept)
        accepter.IsBackground = True
        accepter.Start()
    End Sub

    Private Sub Accept()
        Do
            Dim tcp As TcpClient = listener.AcceptTcpClient()
            Dim server As New Thread(Sub() Serve(tcp))
            server.IsBackground = True
            server.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal tcp As TcpClient)
        Using tcp
            Dim reader As New StreamReader(tcp.GetStream())
            Dim writer As New StreamWriter(tcp.GetStream())
            writer.AutoFlush = True
            ' open <class> <serial> <password>
            Dim words() As String = If(reader.ReadLine(), "").Split(New Char() {" "c}, 4)
            If words.Length < 4 OrElse words(0) <> "open" OrElse words(3) <> Password Then
                writer.WriteLine("error The service refused the password")
                Return
            End If
            Dim device As Device = Array.Find({Rfid, Ifkit}, Function(d) d.Name = words(1) AndAlso (words(2) = "-1" OrElse words(2) = CStr(d.Serial)))
            If device Is Nothing Then
                writer.WriteLine("error No " & words(1) & " with serial number " & words(2) & " is attached to the service")
                Return
            End If
            SyncLock Clients
                Clients.Add(writer, device)
                writer.WriteLine(String.Join(" ", "attach", device.Serial, device.Version, device.Outputs.Length, device.Inputs, device.Sensors))
            End SyncLock
            Console.WriteLine("A client opened the " & device.Name)
            Try
                Dim line As String = reader.ReadLine()
                Do While line IsNot Nothing
                    ' output <index> <0|1>
                    words = line.Split(" "c)
                    device.Outputs(CInt(words(1))) = words(2) = "1"
                    Console.WriteLine(device.Name & " output " & words(1) & If(words(2) = "1", " on", " off"))
                    line = reader.ReadLine()
                Loop
            Catch ex As IOException
            End Try
            SyncLock Clients
                Clients.Remove(writer)
            End SyncLock
            Console.WriteLine("A client left the " & device.Name)
        End Using
    End Sub

    ''' <summary>Carries out one typed command; False for a line that is none.</summary>
    Public Function Command(ByVal line As String) As Boolean
        Dim words() As String = line.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim index, value As Integer
        Dim indexed As Boolean = words.Length = 3 AndAlso Integer.TryParse(words(1), index) AndAlso index >= 0 AndAlso Integer.TryParse(words(2), value)
        Select Case If(words.Length > 0, words(0), "")
            Case "tag"
                If words.Length = 2 Then Return Send(Rfid, "tag " & words(1))
            Case "input"
                If indexed AndAlso index < Ifkit.Inputs AndAlso (value = 0 OrElse value = 1) Then Return Send(Ifkit, String.Join(" ", words))
            Case "sensor"
                If indexed AndAlso index < Ifkit.Sensors Then Return Send(Ifkit, String.Join(" ", words))
            Case "detach"
                If words.Length = 2 AndAlso words(1) = "rfid" Then Return Send(Rfid, "detach")
                If words.Length = 2 AndAlso words(1) = "ifkit" Then Return Send(Ifkit, "detach")
        End Select
        Return False
    End Function

    Private Function Send(ByVal device As Device, ByVal line As String) As Boolean
        SyncLock Clients
            For Each client In Clients
                If client.Value Is device Then
                    Try
                        client.Key.WriteLine(line)
                    Catch ex As IOException
                    End Try
                End If
            Next
        End SyncLock
        Return True
    End Function
End Class

Module Program
    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 5001)
        Dim service As New Service(port, If(args.Length > 1, args(1), "pass"))
        Console.WriteLine("Listening on port " & port & ". Commands: tag <id>, input <index> <0|1>, sensor <index> <value>, detach rfid, detach ifkit")
        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing
            If Not service.Command(line) Then Console.WriteLine("Not a command: " & line)
            line = Console.ReadLine()
        Loop
    End Sub
End Module
