' Stands in for System.IO.Ports.SerialPort of the .NET Framework (with the event arguments and
' delegates it raises). Mono's own class can't open a pseudo-terminal and never raises DataReceived
' or PinChanged, so this one carries the line's bytes over a loopback TCP connection to the panel
' stand-in (stubs/Panel). A running stand-in offers its port name as a file in the folder
' PortFolder (under the temp path) holding its TCP port number and process id. Only the members
' MideRex calls are here.
Imports System.ComponentModel
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading

Namespace Global.System.IO.Ports

    Public Class SerialDataReceivedEventArgs
        Inherits EventArgs
    End Class

    Public Class SerialPinChangedEventArgs
        Inherits EventArgs

        Private ReadOnly PinChange As SerialPinChange

        Public Sub New(ByVal EventType As SerialPinChange)
            PinChange = EventType
        End Sub

        Public ReadOnly Property EventType As SerialPinChange
            Get
                Return PinChange
            End Get
        End Property
    End Class

    Public Delegate Sub SerialDataReceivedEventHandler(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
    Public Delegate Sub SerialPinChangedEventHandler(ByVal sender As Object, ByVal e As SerialPinChangedEventArgs)

    Public Class SerialPort
        Inherits Component

        Public Event DataReceived As SerialDataReceivedEventHandler
        Public Event PinChanged As SerialPinChangedEventHandler

        Public Property PortName As String = "COM1"
        Public Property BaudRate As Integer = 9600
        Public Property DataBits As Integer = 8
        Public Property Parity As Parity = Parity.None
        Public Property StopBits As StopBits = StopBits.One
        Public Property DtrEnable As Boolean
        Public Property RtsEnable As Boolean
        Public Property ReadBufferSize As Integer = 4096
        Public Property ReceivedBytesThreshold As Integer = 1

        Private Client As TcpClient
        Private Stream As NetworkStream
        Private ReaderThread As Thread
        Private ReadOnly InBuffer As New List(Of Byte)
        Private blnLinkUp As Boolean

        ''' <summary>
        ''' The folder where running panel stand-ins list their port names.
        ''' </summary>
        Public Shared ReadOnly Property PortFolder As String
            Get
                Return Path.Combine(Path.GetTempPath(), "MideRexPorts")
            End Get
        End Property

        Public Sub New()
        End Sub

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' The names of the ports offered by panel stand-ins whose process is still running.
        ''' </summary>
        Public Shared Function GetPortNames() As String()
            Dim Names As New List(Of String)
            If Directory.Exists(PortFolder) Then
                For Each strFile As String In Directory.GetFiles(PortFolder)
                    If ReadPortFile(strFile) > 0 Then Names.Add(Path.GetFileName(strFile))
                Next
            End If
            Return Names.ToArray()
        End Function

        ''' <summary>
        ''' Returns the TCP port in the file, or 0 when the file can't be read or its process has
        ''' ended.
        ''' </summary>
        Private Shared Function ReadPortFile(ByVal FileName As String) As Integer
            Try
                Dim strLines() As String = File.ReadAllLines(FileName)
                Diagnostics.Process.GetProcessById(CInt(strLines(1))).Dispose()
                Return CInt(strLines(0))
            Catch
                Return 0
            End Try
        End Function

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return Client IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property CtsHolding As Boolean
            Get
                Return IsOpen AndAlso blnLinkUp
            End Get
        End Property

        Public ReadOnly Property CDHolding As Boolean
            Get
                Return IsOpen AndAlso blnLinkUp
            End Get
        End Property

        Public ReadOnly Property BytesToRead As Integer
            Get
                SyncLock InBuffer
                    Return InBuffer.Count
                End SyncLock
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            Dim intTcpPort As Integer = ReadPortFile(Path.Combine(PortFolder, PortName))
            If intTcpPort = 0 Then Throw New IOException("The port '" & PortName & "' does not exist.")
            Dim NewClient As New TcpClient()
            Try
                NewClient.Connect(Net.IPAddress.Loopback, intTcpPort)
            Catch ex As SocketException
                NewClient.Close()
                Throw New IOException("The port '" & PortName & "' does not exist.", ex)
            End Try
            NewClient.NoDelay = True
            Client = NewClient
            Stream = NewClient.GetStream()
            DiscardInBuffer()
            blnLinkUp = True
            ReaderThread = New Thread(AddressOf ReadFromLine)
            ReaderThread.IsBackground = True
            ReaderThread.Start(Stream)
        End Sub

        Public Sub Close()
            If Not IsOpen Then Exit Sub
            blnLinkUp = False
            Client.Close()
            Client = Nothing
            Stream = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Sub DiscardInBuffer()
            SyncLock InBuffer
                InBuffer.Clear()
            End SyncLock
        End Sub

        Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            SyncLock InBuffer
                Dim intCount As Integer = Math.Min(count, InBuffer.Count)
                InBuffer.CopyTo(0, buffer, offset, intCount)
                InBuffer.RemoveRange(0, intCount)
                Return intCount
            End SyncLock
        End Function

        Public Sub Write(ByVal text As String)
            Dim bytText() As Byte = System.Text.Encoding.ASCII.GetBytes(text)
            Write(bytText, 0, bytText.Length)
        End Sub

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            If Not IsOpen Then Throw New InvalidOperationException("The port is closed.")
            ' With nothing at the far end the bytes are lost, as on a cable with no device.
            If Not blnLinkUp Then Exit Sub
            Try
                Stream.Write(buffer, offset, count)
            Catch ex As IOException
            End Try
        End Sub

        ''' <summary>
        ''' Runs on its own thread for as long as the connection lasts: each block of bytes that
        ''' arrives goes into the input buffer and raises DataReceived. When the stand-in ends the
        ''' connection the link is down, CTS and CD drop and PinChanged is raised for both.
        ''' </summary>
        Private Sub ReadFromLine(ByVal LineStream As Object)
            Dim bytBlock(4095) As Byte
            Dim intCount As Integer
            Do
                Try
                    intCount = CType(LineStream, NetworkStream).Read(bytBlock, 0, bytBlock.Length)
                Catch
                    intCount = 0
                End Try
                If intCount = 0 Then Exit Do
                SyncLock InBuffer
                    For intIndex As Integer = 0 To intCount - 1
                        InBuffer.Add(bytBlock(intIndex))
                    Next
                End SyncLock
                RaiseEvent DataReceived(Me, New SerialDataReceivedEventArgs())
            Loop
            ' A connection closed by Close raises nothing.
            If LineStream Is Stream Then
                blnLinkUp = False
                RaiseEvent PinChanged(Me, New SerialPinChangedEventArgs(SerialPinChange.CtsChanged))
                RaiseEvent PinChanged(Me, New SerialPinChangedEventArgs(SerialPinChange.CDChanged))
            End If
        End Sub

    End Class

End Namespace
