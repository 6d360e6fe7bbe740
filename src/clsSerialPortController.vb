''' <summary>
''' Keeps the chosen serial port name in application settings, mirrors it in a status bar label, and
''' lists the ports found on the machine in a combo box sorted with AlphanumComparatorFast. When no
''' name is saved, the first port in that sorted order is picked and saved. SetUpSerialPorts must
''' run before any other member that calls setNewSerialPort, because that method writes to the label
''' it stores. OpenCommPort configures the supplied SerialPort for 19200 baud, 8 data bits, no
''' parity and one stop bit.
''' </summary>
Public Class clsSerialPortController
#Region "Private Member Variables"
    Private SerialPort1 As System.IO.Ports.SerialPort
    Private lblStatusBarComPort As ToolStripStatusLabel
    ''' <summary>
    ''' True only while FillSerialPortMenu fills the combo box and sets its text, so code reacting
    ''' to that box can tell those changes apart from a user's choice.
    ''' </summary>
    Private blnAdjustingCommPortMenu As Boolean
#End Region
#Region "Public Methods"
    Public Sub SetUpSerialPorts(ByVal SerialPort As System.IO.Ports.SerialPort, ByVal cboCommPorts As ToolStripComboBox, ByVal StatusBarComPortLabel As ToolStripStatusLabel)

        SerialPort1 = SerialPort
        lblStatusBarComPort = StatusBarComPortLabel

        Dim strSerialPort As String = StoredSerialPortNameSetting
        lblStatusBarComPort.Text = strSerialPort

        ' The label has to be stored before this call, since setNewSerialPort writes to it.
        If strSerialPort = String.Empty Then SetFirstSerialPort()

    End Sub

    Public Property AdjustingCommPortMenu() As Boolean
        Get
            Return blnAdjustingCommPortMenu
        End Get
        Set(ByVal value As Boolean)
            blnAdjustingCommPortMenu = value
        End Set
    End Property

    Public Property StoredSerialPortNameSetting() As String
        Get
            Return My.Settings.SerialPort
        End Get
        Set(ByVal SerialPortName As String)
            ' Saved at once, so the choice persists across runs.
            My.Settings.SerialPort = SerialPortName
            My.Settings.Save()
        End Set
    End Property

    ''' <summary>
    ''' Returns True when the saved port is present, or when none was saved and the first available
    ''' port has just been chosen; otherwise it shows an error and returns False.
    ''' </summary>
    Public Function VerifyValidSerialPort() As Boolean

        Dim strComPorts() As String = System.IO.Ports.SerialPort.GetPortNames()
        Dim strStoredSerialPortName As String = StoredSerialPortNameSetting

        If strComPorts.Length = 0 Then

            Dim strMessage As String

            ' With no ports at all, the message depends on whether a name was ever saved.
            If StoredSerialPortNameSetting = String.Empty Then

                strMessage = "Cannot find any serial ports."

            Else

                strMessage = strStoredSerialPortName & " does not exist."

            End If

            MessageBox.Show(strMessage, "Serial Port Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False

        End If


        If StoredSerialPortNameSetting = String.Empty Then

            ' Sorting makes the chosen port the first in that comparer's order rather than in the
            ' order GetPortNames returns.
            Array.Sort(strComPorts, New AlphanumComparatorFast)
            setNewSerialPort(strComPorts(0))
            Return True

        Else

            For Each strCurrentSerialPort As String In strComPorts

                If strCurrentSerialPort = strStoredSerialPortName Then Return True

            Next

            Dim strMessage As String = strStoredSerialPortName & " does not exist."
            MessageBox.Show(strMessage, "Serial Port Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        End If

    End Function

    Private Sub SetFirstSerialPort()
        Dim strComPorts() As String = System.IO.Ports.SerialPort.GetPortNames()
        If strComPorts.Length > 0 Then

            Array.Sort(strComPorts, New AlphanumComparatorFast)
            setNewSerialPort(strComPorts(0))

        End If
    End Sub
#End Region
#Region "Public Methods for a combo box"
    Public Sub FillSerialPortMenu(ByVal cboCommPorts As ToolStripComboBox)
        'Get a list of serial port names.
        Dim strComPorts As String()
        strComPorts = System.IO.Ports.SerialPort.GetPortNames()
        ' Cleared even when no ports exist, so names of ports that are gone are not kept.
        cboCommPorts.ComboBox.Items.Clear()

        If strComPorts.Length > 0 Then

            ' Sort the strings
            System.Array.Sort(strComPorts, New AlphanumComparatorFast)

            ' Add the strings to the drop-down list.
            blnAdjustingCommPortMenu = True

            cboCommPorts.ComboBox.Items.AddRange(strComPorts)

            Dim strSerialPort As String = StoredSerialPortNameSetting

            ' On a first run the first sorted port is saved and shown.
            If strSerialPort = String.Empty Then

                strSerialPort = strComPorts(0)
                setNewSerialPort(strSerialPort)

            End If

            ' A saved port that is not currently present leaves the combo box text as it was.
            If Array.IndexOf(strComPorts, strSerialPort) <> -1 Then cboCommPorts.Text = strSerialPort

            blnAdjustingCommPortMenu = False

        End If
    End Sub
    Public Sub setNewSerialPort(ByVal SerialPortString As String)
        StoredSerialPortNameSetting = SerialPortString
        ' Needs SetUpSerialPorts to have run; otherwise the label field is Nothing and this line
        ' throws.
        lblStatusBarComPort.Text = SerialPortString
    End Sub
#End Region
#Region "Private Member Methods"
    ''' <summary>
    ''' Any exception while configuring or opening, such as a missing port or one that is already in
    ''' use, yields False instead of propagating.
    ''' </summary>
    Private Function OpenCommPort(ByVal SerialPortName As String) As Boolean

        Try
            ' On each changed event Set serialcontrol to current comportName

            SerialPort1.PortName = SerialPortName

            ' Set the BaudRate to 19200.

            SerialPort1.BaudRate = 19200


            SerialPort1.DataBits = 8

            ' Set parity to be None. Alternates None | Odd | Even | Mark | Space

            SerialPort1.Parity = System.IO.Ports.Parity.None

            ' Set stopbits to 1. Alternates None | One | OnePointFive | Two

            SerialPort1.StopBits = System.IO.Ports.StopBits.One

            SerialPort1.ReadBufferSize = 4096
            SerialPort1.Open()
            ' DTR is raised only after the port has opened.
            SerialPort1.DtrEnable = True

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

#End Region
End Class
