' Stands in for an alarm dialler ("panel") and, unless --direct is given, the modem in front of it,
' at the far end of MideRex's serial line. It offers one port name to the program's SerialPort
' stand-in (stubs/SerialPort): a file named after the port in the temp folder MideRexPorts holds
' the TCP port it listens on (loopback) and its process id.
'
'   mono Panel.exe --port NAME --model N --version V [--dbversion M.m] [--account DIGITS]
'                  [--memory FILE] [--direct] [--fax-defeat] [--callback]
'
' Modem: every AT line answers OK, AT DT/ATD answers CONNECT 9600, "+++" answers OK and leaves data
' mode, ATH0 answers OK. --fax-defeat: a call is only answered when it follows an unanswered call
' within 60 seconds. --callback: calls are not answered; once a caller gives up (or the panel is asked
' to call back and hangs up) the panel calls back: RING every 3 seconds until ATA, then CONNECT 9600.
' Panel: frames 02 LL CC data crcL crcH checked with the program's CRC; each reply carries the
' request's sequence bit. Identity comes from --model, --version (tenths, sent in BCD) and
' --dbversion. EEPROM reads and writes and events-space reads work on two memory images, loaded
' from and saved to --memory; the text event history request is answered from the "event" lines
' of that file. The clock starts at the host's time and keeps running from a time that is set.
' It never makes data up: what it returns was written to it or loaded into it.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Panel

    Const MEMORY_SIZE As Integer = 65536
    Const TIME_TYPE As Byte = 5
    Const EVENT_HISTORY_QUERY As String = "SELECT * FROM EVENTHISTORY"

    ' Command line
    Private strPortName As String = "COM9"
    Private bytModel As Byte
    Private intVersion As Integer
    Private strDatabaseVersion As String = ""
    Private strAccount As String = ""
    Private strMemoryFile As String = ""
    Private blnDirect As Boolean
    Private blnFaxDefeat As Boolean
    Private blnCallback As Boolean

    ' Panel memory
    Private Eeprom(MEMORY_SIZE - 1) As Byte
    Private EventsSpace(MEMORY_SIZE - 1) As Byte
    Private ReadOnly EventLines As New List(Of String)
    Private ReadOnly StructuredData As New Dictionary(Of Byte, Byte())
    Private ClockOffset As TimeSpan = TimeSpan.Zero

    ' Line state
    Private Enum LineModes
        Command
        DialingOut
        Data
    End Enum
    Private LineMode As LineModes
    Private Line As NetworkStream
    Private ReadOnly InBuffer As New List(Of Byte)
    Private LastUnansweredCall As Date = Date.MinValue
    Private blnCallBackRequested As Boolean
    Private NextRing As Date = Date.MaxValue
    Private intRingsLeft As Integer

    Private strPortFile As String

    Sub Main(ByVal args() As String)
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : i += 1 : strPortName = args(i)
                Case "--model" : i += 1 : bytModel = CByte(args(i))
                Case "--version" : i += 1 : intVersion = CInt(args(i))
                Case "--dbversion" : i += 1 : strDatabaseVersion = args(i)
                Case "--account" : i += 1 : strAccount = args(i).ToUpper
                Case "--memory" : i += 1 : strMemoryFile = args(i)
                Case "--direct" : blnDirect = True
                Case "--fax-defeat" : blnFaxDefeat = True
                Case "--callback" : blnCallback = True
                Case Else
                    Console.Error.WriteLine("Unknown option " & args(i))
                    Environment.Exit(2)
            End Select
        Next
        If strMemoryFile <> "" AndAlso File.Exists(strMemoryFile) Then LoadMemory()

        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim strFolder As String = Path.Combine(Path.GetTempPath(), "MideRexPorts")
        Directory.CreateDirectory(strFolder)
        strPortFile = Path.Combine(strFolder, strPortName)
        File.WriteAllLines(strPortFile, {CType(Listener.LocalEndpoint, IPEndPoint).Port.ToString,
                                         Diagnostics.Process.GetCurrentProcess().Id.ToString})
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub() RemovePortFile()
        AddHandler Console.CancelKeyPress, Sub()
                                               RemovePortFile()
                                               Environment.Exit(0)
                                           End Sub
        Console.WriteLine("Panel stand-in on port " & strPortName & ": model " & bytModel & ", version " & intVersion &
                          If(blnDirect, ", direct", ", through its modem"))

        Do
            Using Client As TcpClient = Listener.AcceptTcpClient()
                Console.WriteLine("Port opened")
                ServeLine(Client)
                Console.WriteLine("Port closed")
            End Using
        Loop
    End Sub

    Private Sub RemovePortFile()
        Try
            File.Delete(strPortFile)
        Catch
        End Try
    End Sub

#Region "Line"

    ''' <summary>
    ''' Serves one opening of the port until the program closes it.
    ''' </summary>
    Private Sub ServeLine(ByVal Client As TcpClient)
        Client.NoDelay = True
        Line = Client.GetStream()
        InBuffer.Clear()
        LineMode = If(blnDirect, LineModes.Data, LineModes.Command)
        Dim bytBlock(4095) As Byte
        Do
            If Client.Client.Poll(100000, SelectMode.SelectRead) Then
                Dim intCount As Integer
                Try
                    intCount = Line.Read(bytBlock, 0, bytBlock.Length)
                Catch
                    intCount = 0
                End Try
                If intCount = 0 Then Exit Do
                For intIndex As Integer = 0 To intCount - 1
                    InBuffer.Add(bytBlock(intIndex))
                Next
                ProcessInput()
            End If
            RingIfCallingBack()
        Loop
        ' Closing the port drops the line like lowering DTR.
        NextRing = Date.MaxValue
    End Sub

    Private Sub ProcessInput()
        Do
            Select Case LineMode
                Case LineModes.DialingOut
                    ' Any character from the PC abandons an unanswered call.
                    InBuffer.Clear()
                    LineMode = LineModes.Command
                    LastUnansweredCall = Date.Now
                    ModemReply("NO CARRIER")
                    If blnCallback Then ScheduleCallBack()
                    Exit Do
                Case LineModes.Command
                    If Not ProcessCommandLine() Then Exit Do
                Case LineModes.Data
                    If Not ProcessData() Then Exit Do
            End Select
        Loop
    End Sub

    ''' <summary>
    ''' Takes one command line (ending in CR) or a "+++" from the buffer; False when there is none.
    ''' </summary>
    Private Function ProcessCommandLine() As Boolean
        Dim strText As String = Encoding.ASCII.GetString(InBuffer.ToArray())
        If strText.Trim(ControlChars.Cr, ControlChars.Lf) = "+++" Then
            InBuffer.Clear()
            ModemReply("OK")
            Return False
        End If
        Dim intEnd As Integer = strText.IndexOf(ControlChars.Cr)
        If intEnd < 0 Then Return False
        InBuffer.RemoveRange(0, intEnd + 1)
        Dim strLine As String = strText.Substring(0, intEnd).Trim(ControlChars.Lf, " "c).ToUpper
        If strLine = "" Then Return True
        Console.WriteLine("Modem <- " & strLine)
        If Not strLine.StartsWith("AT") Then
            ModemReply("ERROR")
            Return True
        End If
        Dim strCommand As String = strLine.Substring(2).Trim()
        If strCommand.StartsWith("D") Then
            Dial()
        ElseIf strCommand = "A" Then
            If intRingsLeft > 0 Then
                NextRing = Date.MaxValue
                intRingsLeft = 0
                Connect()
            Else
                ModemReply("NO CARRIER")
            End If
        Else
            ModemReply("OK")
        End If
        Return True
    End Function

    Private Sub Dial()
        If blnCallback OrElse (blnFaxDefeat AndAlso Date.Now - LastUnansweredCall > TimeSpan.FromSeconds(60)) Then
            Console.WriteLine("Modem: ringing, not answered")
            LineMode = LineModes.DialingOut
        Else
            Connect()
        End If
    End Sub

    Private Sub Connect()
        LineMode = LineModes.Data
        InBuffer.Clear()
        ModemReply("CONNECT 9600")
    End Sub

    ''' <summary>
    ''' The panel has hung up (or the PC escaped): the modem is back in command mode.
    ''' </summary>
    Private Sub LineDropped(ByVal strReply As String)
        LineMode = LineModes.Command
        ModemReply(strReply)
        If blnCallBackRequested Then
            blnCallBackRequested = False
            ScheduleCallBack()
        End If
    End Sub

    Private Sub ScheduleCallBack()
        NextRing = Date.Now.AddSeconds(3)
        intRingsLeft = 10
    End Sub

    Private Sub RingIfCallingBack()
        If LineMode = LineModes.Command AndAlso Date.Now >= NextRing Then
            intRingsLeft -= 1
            ModemReply("RING")
            NextRing = If(intRingsLeft > 0, Date.Now.AddSeconds(3), Date.MaxValue)
        End If
    End Sub

    Private Sub ModemReply(ByVal strReply As String)
        Console.WriteLine("Modem -> " & strReply)
        Send(Encoding.ASCII.GetBytes(vbCrLf & strReply & vbCrLf))
    End Sub

    Private Sub Send(ByVal bytData() As Byte)
        Try
            Line.Write(bytData, 0, bytData.Length)
        Catch ex As IOException
        End Try
    End Sub

    Private Function BufferStartsWith(ByVal strText As String) As Boolean
        If InBuffer.Count < strText.Length Then Return False
        Return Encoding.ASCII.GetString(InBuffer.GetRange(0, strText.Length).ToArray()) = strText
    End Function

    ''' <summary>
    ''' True while the buffer so far could still become strText.
    ''' </summary>
    Private Function BufferCouldBecome(ByVal strText As String) As Boolean
        If InBuffer.Count >= strText.Length Then Return False
        Return strText.StartsWith(Encoding.ASCII.GetString(InBuffer.ToArray()))
    End Function

    ''' <summary>
    ''' Takes one frame, query or escape from the buffer in data mode; False when more input is
    ''' needed.
    ''' </summary>
    Private Function ProcessData() As Boolean
        If InBuffer.Count = 0 Then Return False
        If Not blnDirect AndAlso BufferStartsWith("+++") Then
            InBuffer.RemoveRange(0, 3)
            LineDropped("OK")
            Return True
        End If
        If BufferStartsWith(EVENT_HISTORY_QUERY) Then
            InBuffer.RemoveRange(0, EVENT_HISTORY_QUERY.Length)
            Console.WriteLine("Panel <- " & EVENT_HISTORY_QUERY)
            SendEventHistoryText()
            Return True
        End If
        If InBuffer(0) <> &H2 Then
            If BufferCouldBecome("+++") OrElse BufferCouldBecome(EVENT_HISTORY_QUERY) Then Return False
            InBuffer.RemoveAt(0)
            Return True
        End If
        If InBuffer.Count < 5 Then Return False
        Dim intFrameLength As Integer = (InBuffer(1) And &H7F) + 5
        If InBuffer.Count < intFrameLength Then Return False
        Dim bytFrame() As Byte = InBuffer.GetRange(0, intFrameLength).ToArray()
        If CRC.Crc16Reverse(bytFrame) <> 0 Then
            Console.WriteLine("Panel: bad CRC, frame dropped")
            InBuffer.RemoveAt(0)
            Return True
        End If
        InBuffer.RemoveRange(0, intFrameLength)
        ProcessFrame(bytFrame)
        Return True
    End Function

#End Region

#Region "Panel"

    Private Sub ProcessFrame(ByVal bytFrame() As Byte)
        Dim intSequence As Integer = bytFrame(1) >> 7
        Dim bytCommand As Byte = bytFrame(2)
        Dim bytData(bytFrame.Length - 6) As Byte
        Array.Copy(bytFrame, 3, bytData, 0, bytData.Length)
        Console.WriteLine("Panel <- " & bytCommand.ToString("X2") & " " & HexText(bytData))

        Select Case bytCommand
            Case &H3 ' Request identity
                Dim Identity As New List(Of Byte) From {bytModel, CByte((intVersion \ 10) * 16 + intVersion Mod 10)}
                If strDatabaseVersion <> "" Then
                    Dim strParts() As String = strDatabaseVersion.Split("."c)
                    Identity.Add(CByte(strParts(0)))
                    Identity.Add(CByte(If(strParts.Length > 1, strParts(1), "0")))
                End If
                Reply(intSequence, &H2, Identity.ToArray())

            Case &H13, &H14 ' Callback, Validate
                If strAccount <> "" AndAlso UnpackAccount(bytData) <> strAccount Then
                    Reply(intSequence, &H1, {})
                Else
                    If bytCommand = &H13 Then blnCallBackRequested = True
                    Reply(intSequence, &H0, {})
                End If

            Case &H10, &H24 ' Request EEPROM data, request events data
                Dim intAddress As Integer = bytData(0) * 256 + bytData(1)
                Dim intLength As Integer = bytData(2)
                Dim bytReply(intLength + 2) As Byte
                Array.Copy(bytData, bytReply, 3)
                Array.Copy(If(bytCommand = &H10, Eeprom, EventsSpace), intAddress, bytReply, 3, intLength)
                Reply(intSequence, CByte(bytCommand + 1), bytReply)

            Case &H11 ' EEPROM data
                Array.Copy(bytData, 3, Eeprom, bytData(0) * 256 + bytData(1), bytData(2))
                SaveMemory()
                Reply(intSequence, &H0, {})

            Case &H12 ' Save EEPROM
                SaveMemory()
                Reply(intSequence, &H0, {})

            Case &H26 ' Request single structured data
                Dim bytElement() As Byte = Nothing
                If bytData(0) = TIME_TYPE Then
                    Dim PanelTime As Date = Date.Now + ClockOffset
                    bytElement = {CByte(PanelTime.Year Mod 100), CByte(PanelTime.Month), CByte(PanelTime.Day),
                                  CByte(PanelTime.Hour), CByte(PanelTime.Minute), CByte(PanelTime.Second)}
                ElseIf StructuredData.ContainsKey(bytData(0)) Then
                    bytElement = StructuredData(bytData(0))
                End If
                If bytElement Is Nothing Then
                    Reply(intSequence, &H1, {})
                Else
                    Dim bytReply(bytElement.Length) As Byte
                    bytReply(0) = bytData(0)
                    bytElement.CopyTo(bytReply, 1)
                    Reply(intSequence, &H27, bytReply)
                End If

            Case &H27 ' Send single structured data
                Dim bytElement(bytData.Length - 2) As Byte
                Array.Copy(bytData, 1, bytElement, 0, bytElement.Length)
                If bytData(0) = TIME_TYPE Then
                    ClockOffset = New Date(2000 + bytElement(0), bytElement(1), bytElement(2),
                                           bytElement(3), bytElement(4), bytElement(5)) - Date.Now
                    Console.WriteLine("Panel: time set to " & (Date.Now + ClockOffset).ToString("yyyy-MM-dd HH:mm:ss"))
                Else
                    StructuredData(bytData(0)) = bytElement
                End If
                Reply(intSequence, &H0, {})

            Case &H70 ' SmartHouse control
                Console.WriteLine("Panel: SmartHouse control " & HexText(bytData))
                Reply(intSequence, &H0, {})

            Case &H15 ' Hang up: no reply
                Console.WriteLine("Panel: hang up")
                If Not blnDirect Then LineDropped("NO CARRIER")

            Case Else
                Reply(intSequence, &H1, {})
        End Select
    End Sub

    Private Sub Reply(ByVal intSequence As Integer, ByVal bytCommand As Byte, ByVal bytData() As Byte)
        Dim bytFrame(bytData.Length + 4) As Byte
        bytFrame(0) = &H2
        bytFrame(1) = CByte(bytData.Length Or (intSequence << 7))
        bytFrame(2) = bytCommand
        bytData.CopyTo(bytFrame, 3)
        Dim bytCovered(bytData.Length + 2) As Byte
        Array.Copy(bytFrame, bytCovered, bytCovered.Length)
        Dim intCRC As Integer = CRC.Crc16Reverse(bytCovered)
        bytFrame(bytFrame.Length - 2) = CByte(intCRC And &HFF)
        bytFrame(bytFrame.Length - 1) = CByte(intCRC >> 8)
        Console.WriteLine("Panel -> " & bytCommand.ToString("X2") & " " & HexText(bytData))
        Send(bytFrame)
    End Sub

    ''' <summary>
    ''' Reads the account number packed two digits a byte, high nibble first; a nibble of A after
    ''' the digits pads it.
    ''' </summary>
    Private Function UnpackAccount(ByVal bytData() As Byte) As String
        Dim strAccountText As String = ""
        For Each bytPair As Byte In bytData
            strAccountText &= Hex(bytPair >> 4) & Hex(bytPair And &HF)
        Next
        Return strAccountText.TrimEnd("A"c)
    End Function

    ''' <summary>
    ''' The event history as text: an XML document of EventHistory elements, ended by a blank line.
    ''' </summary>
    Private Sub SendEventHistoryText()
        Dim sbText As New StringBuilder
        sbText.Append("<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & "<EVENTHISTORY>" & vbCrLf)
        For Each strEvent As String In EventLines
            sbText.Append("<EventHistory>" & System.Security.SecurityElement.Escape(strEvent) & "</EventHistory>" & vbCrLf)
        Next
        sbText.Append("</EVENTHISTORY>" & vbCrLf & vbCrLf)
        Console.WriteLine("Panel -> event history, " & EventLines.Count & " events")
        Send(Encoding.UTF8.GetBytes(sbText.ToString()))
    End Sub

    Private Function HexText(ByVal bytData() As Byte) As String
        Return BitConverter.ToString(bytData).Replace("-", " ")
    End Function

#End Region

#Region "Memory file"

    ' Lines of the memory file:
    '   eeprom AAAA: XX XX ...   bytes of the EEPROM image from hex address AAAA
    '   events AAAA: XX XX ...   bytes of the events space from hex address AAAA
    '   event TEXT               one line of the text event history ("code -> date time text")
    '   # ...                    a comment

    Private Sub LoadMemory()
        For Each strLine As String In File.ReadAllLines(strMemoryFile)
            If strLine.StartsWith("event ") Then
                EventLines.Add(strLine.Substring(6))
            ElseIf strLine.StartsWith("eeprom ") OrElse strLine.StartsWith("events ") Then
                Dim Image() As Byte = If(strLine.StartsWith("eeprom "), Eeprom, EventsSpace)
                Dim strParts() As String = strLine.Substring(7).Split(":"c)
                Dim intAddress As Integer = Convert.ToInt32(strParts(0).Trim(), 16)
                For Each strByte As String In strParts(1).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Image(intAddress) = Convert.ToByte(strByte, 16)
                    intAddress += 1
                Next
            End If
        Next
    End Sub

    Private Sub SaveMemory()
        If strMemoryFile = "" Then Exit Sub
        Dim Lines As New List(Of String) From {"# MideRex panel stand-in memory"}
        AddImageLines(Lines, "eeprom", Eeprom)
        AddImageLines(Lines, "events", EventsSpace)
        For Each strEvent As String In EventLines
            Lines.Add("event " & strEvent)
        Next
        File.WriteAllLines(strMemoryFile, Lines)
    End Sub

    Private Sub AddImageLines(ByVal Lines As List(Of String), ByVal strName As String, ByVal Image() As Byte)
        For intAddress As Integer = 0 To Image.Length - 1 Step 16
            Dim bytRow(15) As Byte
            Array.Copy(Image, intAddress, bytRow, 0, 16)
            If Array.Exists(bytRow, Function(b) b <> 0) Then
                Lines.Add(strName & " " & intAddress.ToString("X4") & ": " & HexText(bytRow))
            End If
        Next
    End Sub

#End Region

End Module
