' Stand-in for the third-party SComm serial control (SCommLib.SComm) that MDIParent1 talks to the
' radio through. Only the members the program uses are here.
' CommPort n is the port that SerialPort.GetPortNames lists with the trailing number n. A device
' path (/dev/...) is opened as a plain read/write stream and read on a background thread, because
' Mono's SerialPort cannot open a pseudo-terminal; the speed, parity, handshaking and modem-line
' settings that such a device lacks are only kept as values. Other names (COMn) open a SerialPort.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms

Public Enum HandshakeConstants
    comNone = 0
End Enum

Public Enum InputModeConstants
    comInputModeText = 0
    comInputModeBinary = 1
End Enum

Public Class SComm
    Inherits Component

    Public Event OnComm(ByVal sender As Object, ByVal e As EventArgs)

    Public Property CommPort As Short = 1
    Public Property Settings As String = "9600,n,8,1"
    Public Property RTSEnable As Boolean
    Public Property DTREnable As Boolean
    Public Property Handshaking As HandshakeConstants
    Public Property InputMode As InputModeConstants
    Public Property InputLen As Short
    Public Property RThreshold As Short
    Public Property SThreshold As Short
    Public Property InBufferSize As Short
    Public Property OutBufferSize As Short
    Public Property EOFChar As Byte
    Public Property EOFEnable As Boolean
    Public Property NullDiscard As Boolean
    Public Property ParityReplace As String
    Public Property ParentForm As Control
    ''' <summary>2 (comEvReceive) while OnComm reports received bytes.</summary>
    Public ReadOnly Property CommEvent As Short = 2

    Private Shared ReadOnly Ansi As Encoding = Encoding.GetEncoding(1252)
    Private ReadOnly received As New List(Of Byte)
    Private opened As Boolean
    Private devicePath As String
    Private device As FileStream
    Private port As SerialPort

    Public Property PortOpen As Boolean
        Get
            Return opened
        End Get
        Set(ByVal value As Boolean)
            If value = opened Then Return
            If value Then Open() Else Close()
        End Set
    End Property

    ''' <summary>Writes a Byte() as it is and a String as Windows-1252 bytes.</summary>
    Public WriteOnly Property Output As Object
        Set(ByVal value As Object)
            If Not opened Then Throw New InvalidOperationException("Port is closed")
            Dim bytes As Byte() = If(TypeOf value Is Byte(), DirectCast(value, Byte()), Ansi.GetBytes(CStr(value)))
            If port IsNot Nothing Then
                port.Write(bytes, 0, bytes.Length)
            Else
                device.Write(bytes, 0, bytes.Length)
                device.Flush()
            End If
        End Set
    End Property

    ''' <summary>All the bytes received since the last read.</summary>
    Public ReadOnly Property Input As Byte()
        Get
            SyncLock received
                Dim bytes As Byte() = received.ToArray()
                received.Clear()
                Return bytes
            End SyncLock
        End Get
    End Property

    Private Function PortName() As String
        For Each name As String In SerialPort.GetPortNames()
            Dim digits As Integer = name.Length
            While digits > 0 AndAlso Char.IsDigit(name(digits - 1))
                digits -= 1
            End While
            If digits < name.Length AndAlso CInt(name.Substring(digits)) = CommPort Then Return name
        Next
        Throw New IOException("No serial port number " & CommPort)
    End Function

    Private Sub Open()
        Dim name As String = PortName()
        SyncLock received
            received.Clear()
        End SyncLock
        If name.StartsWith("/") Then
            ' The stream and its reader stay alive across close and reopen: a read blocked on a
            ' closed descriptor would otherwise take bytes meant for the new one.
            If name <> devicePath Then
                devicePath = name
                device = New FileStream(name, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
                Dim reader As New Thread(AddressOf ReadDevice)
                reader.IsBackground = True
                reader.Start(device)
            End If
        Else
            Dim part As String() = Settings.Split(","c)
            port = New SerialPort(name, CInt(part(0)), Parity.None, CInt(part(2)), StopBits.One)
            AddHandler port.DataReceived, Sub() Arrived(ReadPort())
            port.Open()
        End If
        opened = True
    End Sub

    Private Sub Close()
        opened = False
        If port IsNot Nothing Then
            port.Close()
            port = Nothing
        End If
    End Sub

    Private Function ReadPort() As Byte()
        Dim bytes(port.BytesToRead - 1) As Byte
        port.Read(bytes, 0, bytes.Length)
        Return bytes
    End Function

    Private Sub ReadDevice(ByVal stream As Object)
        Dim buffer(4095) As Byte
        Dim count As Integer
        Do
            Try
                count = DirectCast(stream, FileStream).Read(buffer, 0, buffer.Length)
            Catch ex As IOException
                Return
            End Try
            If count <= 0 OrElse stream IsNot device Then Return
            If opened Then
                Dim bytes(count - 1) As Byte
                Array.Copy(buffer, bytes, count)
                Arrived(bytes)
            End If
        Loop
    End Sub

    Private Sub Arrived(ByVal bytes As Byte())
        SyncLock received
            received.AddRange(bytes)
        End SyncLock
        If RThreshold > 0 AndAlso ParentForm IsNot Nothing AndAlso ParentForm.IsHandleCreated Then
            ParentForm.BeginInvoke(New MethodInvoker(Sub() If opened Then RaiseEvent OnComm(Me, EventArgs.Empty)))
        End If
    End Sub
End Class
