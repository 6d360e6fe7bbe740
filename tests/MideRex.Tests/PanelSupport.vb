Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.CompilerServices

''' <summary>
''' Shared test support for the panel link: starts and stops the panel stand-in (stubs/Panel) with
''' its memory loaded from lines of text, makes its port the program's serial port, and drives the
''' program's main form to a transfer against it (README: the panel stand-in).
''' </summary>
Public Class PanelSupport
    Implements IDisposable

    Private Shared intPanels As Integer
    Private ReadOnly PanelProcess As Process
    Private ReadOnly OutputLines As New List(Of String)

    Public ReadOnly PortName As String
    Public ReadOnly MemoryFile As String

    ''' <summary>
    ''' Starts a panel of this model and version (tenths). options are further command-line options
    ''' ("--direct", "--fax-defeat", "--callback", "--account 1234", "--dbversion 3.0"); memory are
    ''' lines of its memory file ("eeprom 003C: 35 36", "events 0000: 01", "event A1 -> ...").
    ''' </summary>
    Public Sub New(model As LorroTix.ProductModels, version As Integer, options As String, ParamArray memory() As String)
        intPanels += 1
        PortName = "TEST" & Process.GetCurrentProcess().Id & "-" & intPanels
        MemoryFile = Path.GetTempFileName()
        File.WriteAllLines(MemoryFile, memory)
        File.Delete(PortFile)   ' a port file left by a run that was stopped
        Dim Info As New ProcessStartInfo("mono", String.Format("""{0}"" --port {1} --model {2} --version {3} --memory ""{4}"" {5}",
                                                               PanelExe(), PortName, CInt(model), version, MemoryFile, options))
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        PanelProcess = Process.Start(Info)
        AddHandler PanelProcess.OutputDataReceived, Sub(sender, e)
                                                        SyncLock OutputLines
                                                            If e.Data IsNot Nothing Then OutputLines.Add(e.Data)
                                                        End SyncLock
                                                    End Sub
        PanelProcess.BeginOutputReadLine()
        If Not WaitUntil(Function() File.Exists(PortFile), 20000) Then
            Dispose()
            Assert.Fail("The panel stand-in did not start.")
        End If
        ' Kept as the Comm Port menu keeps a choice, so that the main form's first start, which
        ' reloads the settings, keeps it too.
        Global.MideRex.My.MySettings.Default.SerialPort = PortName
        Global.MideRex.My.MySettings.Default.Save()
    End Sub

    Private ReadOnly Property PortFile As String
        Get
            Return Path.Combine(Path.GetTempPath(), "MideRexPorts", PortName)
        End Get
    End Property

    ''' <summary>
    ''' Panel.exe beside the tests, or else the one built in stubs/Panel.
    ''' </summary>
    Private Shared Function PanelExe(<CallerFilePath> Optional strSourceFile As String = "") As String
        Dim strBeside As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Panel.exe")
        If File.Exists(strBeside) Then Return strBeside
        Dim strBin As String = Path.Combine(Path.GetDirectoryName(strSourceFile), "..", "..", "stubs", "Panel", "bin")
        Return Directory.GetFiles(strBin, "Panel.exe", SearchOption.AllDirectories)(0)
    End Function

    ''' <summary>
    ''' What the panel stand-in has printed so far: each request and reply, one a line.
    ''' </summary>
    Public ReadOnly Property Output As String
        Get
            SyncLock OutputLines
                Return String.Join(vbLf, OutputLines)
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' The panel's memory file as it saved it.
    ''' </summary>
    Public ReadOnly Property Memory As String
        Get
            Return File.ReadAllText(MemoryFile)
        End Get
    End Property

    Public Sub [Stop]()
        If Not PanelProcess.HasExited Then
            PanelProcess.Kill()
            PanelProcess.WaitForExit()
        End If
        File.Delete(PortFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        File.Delete(MemoryFile)
    End Sub

#Region "Driving the program"

    ''' <summary>
    ''' Runs the message loop until the condition holds (True) or the time is up (False).
    ''' </summary>
    Public Shared Function WaitUntil(condition As Func(Of Boolean), milliseconds As Integer) As Boolean
        Dim Deadline As Date = Date.Now.AddMilliseconds(milliseconds)
        Do Until condition()
            If Date.Now > Deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Opens the program's main form as mdlMain does and shows the Product Details of the client on
    ''' the clients page (the one TestSupport.AddClient added to a fresh database).
    ''' </summary>
    Public Shared Function OpenProductPages() As frmMain
        GetType(frmMain).Assembly.GetType("MideRex.mdlMain").GetField("StartUpForm", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New frmStartup)
        Dim frm As New frmMain
        mdlMain.MainForm = frm
        frm.Show()
        Application.DoEvents()
        frm.mnuClientProductDetails.PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    Private Shared Function PrivateProperty(frm As frmMain, strName As String) As Object
        Return GetType(frmMain).GetProperty(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)
    End Function

    ''' <summary>
    ''' The product whose pages the main form shows.
    ''' </summary>
    Public Shared Function Product(frm As frmMain) As ILorroTix
        Return CType(PrivateProperty(frm, "cAlarmPanel"), ILorroTix)
    End Function

    ''' <summary>
    ''' The transfer page, Nothing when no link is up.
    ''' </summary>
    Public Shared Function TransferPage(frm As frmMain) As pageUDLoad
        Return CType(PrivateProperty(frm, "UDLControl"), pageUDLoad)
    End Function

    ''' <summary>
    ''' Shows the product page of this tree key ("Time", "EventsHistory", "SmartHouseControl") and
    ''' returns the first visible control of type T on the main form (the page, or its button bar
    ''' pageProductDetails3 when key is Nothing).
    ''' </summary>
    Public Shared Function ShowPage(Of T As Control)(frm As frmMain, Optional key As String = Nothing) As T
        If key IsNot Nothing Then
            FindControl(Of pageProductDetails3)(frm).SelectedPage = key
            Application.DoEvents()
        End If
        Return FindControl(Of T)(frm)
    End Function

    Private Shared Function FindControl(Of T As Control)(parent As Control) As T
        For Each ctl As Control In parent.Controls
            If TypeOf ctl Is T AndAlso ctl.Visible Then Return CType(ctl, T)
            Dim found As T = FindControl(Of T)(ctl)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Clicks this item ("Direct Connect", "Fax Defeat Dial", "Cellular Callback") on the
    ''' communication link menu the product has just shown.
    ''' </summary>
    Public Shared Sub ChooseLink(frm As frmMain, strLink As String)
        Dim oProduct As Object = Product(frm)
        Dim Menu As ContextMenuStrip = Nothing
        Dim ProductType As Type = oProduct.GetType()
        Do While Menu Is Nothing
            Dim MenuField As FieldInfo = ProductType.GetFields(BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly).
                FirstOrDefault(Function(f) f.FieldType Is GetType(ContextMenuStrip))
            If MenuField IsNot Nothing Then Menu = CType(MenuField.GetValue(oProduct), ContextMenuStrip)
            ProductType = ProductType.BaseType
        Loop
        Menu.Close()
        Application.DoEvents()
        Menu.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = strLink).PerformClick()
    End Sub

    ''' <summary>
    ''' Waits for the transfer to end: the link closed (direct) or the call left up (modem).
    ''' </summary>
    Public Shared Function WaitForTransfer(frm As frmMain, milliseconds As Integer) As Boolean
        Return WaitUntil(Function() TransferPage(frm) Is Nothing OrElse Not TransferPage(frm).Visible, milliseconds)
    End Function

#End Region

End Class
