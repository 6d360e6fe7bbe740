Imports System.IO
Imports System.Drawing
Imports System.Linq
Imports System.Reflection

''' <summary>
''' The main window's own menus and dialogs, the user settings they keep, and the resources every
''' screen is built from.
''' </summary>
Public Class ShellTests
    Implements IDisposable

    Private ReadOnly Settings As Global.MideRex.My.MySettings = Global.MideRex.My.MySettings.Default

    ''' <summary>
    ''' The user settings the tests kept go back to the program's defaults for the tests after.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Settings.Reset()
    End Sub

    ''' <summary>
    ''' Opens the main window on a fresh database as mdlMain does.
    ''' </summary>
    Private Function OpenMainWindow() As frmMain
        TestSupport.FreshDatabase()
        GetType(frmMain).Assembly.GetType("MideRex.mdlMain").GetField("StartUpForm", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, New frmStartup)
        Dim frm As New frmMain
        mdlMain.MainForm = frm
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Clicks OK on a dialog that is open but not modal, as the user would.
    ''' </summary>
    Private Sub ClickOK(dlg As Form)
        dlg.Controls.OfType(Of Button)().First(Function(b) b.Text = "&OK").PerformClick()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub MainWindowOpensWithEveryMenu()
        Dim frm As frmMain = OpenMainWindow()
        Try
            Assert.Equal({"&File", "&Client", "Comm Port", "&Help"}, frm.MainMenu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
            Assert.True(frm.mnuFilePageSetup.Available AndAlso frm.mnuFilePrintPreview.Available AndAlso frm.mnuFilePrint.Available)
            Assert.True(frm.mnuModemString.Available AndAlso frm.mnuFaxDefeatTiming.Available AndAlso frm.mnuHelpAbout.Available)
            Assert.NotNull(frm.Icon)
            Assert.StartsWith("MideRex  V1.0.0", frm.Text)
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Every form and page that reads its own .resx builds from it, and My.Resources gives each image.
    ''' </summary>
    <Fact>
    Public Sub EveryScreenBuildsFromItsResources()
        Dim ProgramAssembly As Assembly = GetType(frmMain).Assembly
        Dim Screens = ProgramAssembly.GetManifestResourceNames().Select(Function(n) ProgramAssembly.GetType(n.Replace(".resources", ""))).
            Where(Function(t) t IsNot Nothing AndAlso GetType(Control).IsAssignableFrom(t)).ToList()
        Assert.Equal(45, Screens.Count)
        For Each ScreenType As Type In Screens
            ' The Time pages take their product, which InitializeComponent does not use.
            Dim Arguments As Object() = If(ScreenType.GetConstructor(Type.EmptyTypes) Is Nothing, {Nothing}, {})
            CType(Activator.CreateInstance(ScreenType, Arguments), Control).Dispose()
        Next
        Assert.Equal(New Size(200, 138), Global.MideRex.My.Resources.MediGuardian200x138.Size)
        Assert.Equal(New Size(240, 50), Global.MideRex.My.Resources.ConnectDisplayImages.ModemConnected.Size)
        Assert.Equal(New Size(32, 32), Global.MideRex.My.Resources.ProgramIcon.Size)
    End Sub

    ''' <summary>
    ''' The Comm Port menu lists the ports in natural order (2 before 10); the one chosen shows in the
    ''' status bar and is kept in the user settings.
    ''' </summary>
    <Fact>
    Public Sub CommPortMenuListsPortsAndKeepsTheChoice()
        ' Ports as the serial port stand-in lists them: a file per port name, held by a running process.
        Dim PortFolder As String = Path.Combine(Path.GetTempPath(), "MideRexPorts")
        Dim PortFiles As String() = {"ZZSHELL10", "ZZSHELL2"}.Select(Function(n) Path.Combine(PortFolder, n)).ToArray()
        Directory.CreateDirectory(PortFolder)
        For Each strFile As String In PortFiles
            File.WriteAllLines(strFile, {"1", Process.GetCurrentProcess().Id.ToString()})
        Next
        Dim frm As frmMain = OpenMainWindow()
        Try
            frm.mnuCommport.ShowDropDown()
            Application.DoEvents()
            Dim Ports As List(Of String) = frm.mnuSerialPortcboCommPort.Items.Cast(Of String).ToList()
            Assert.True(Ports.IndexOf("ZZSHELL2") < Ports.IndexOf("ZZSHELL10"))
            Assert.True(Ports.IndexOf("ZZSHELL2") >= 0)
            frm.mnuSerialPortcboCommPort.SelectedItem = "ZZSHELL10"
            Assert.Equal("ZZSHELL10", frm.StatusBarComPort.Text)
            Settings.Reload()
            Assert.Equal("ZZSHELL10", Settings.SerialPort)
        Finally
            frm.mnuCommport.HideDropDown()
            frm.Close()
            For Each strFile As String In PortFiles
                File.Delete(strFile)
            Next
        End Try
    End Sub

    ''' <summary>
    ''' What is entered in Modem String is kept; the other string keeps its value although it was
    ''' never set (Mono saves an unread default as empty).
    ''' </summary>
    <Fact>
    Public Sub ModemStringKeepsWhatIsEntered()
        Settings.Reset()
        Dim dlg As New frmModemString
        dlg.Show()
        dlg.txtModemString1200.Text = "AT&F1E0"
        ClickOK(dlg)
        Settings.Reload()
        Assert.Equal("AT&F1E0", Settings.ModemString1200)
        Assert.StartsWith("AT", Settings.ModemString300)
    End Sub

    <Fact>
    Public Sub FaxDefeatTimingKeepsWhatIsEntered()
        Dim dlg As New frmFaxDefeatTiming
        dlg.Show()
        dlg.nudRingTime.Value = 20000
        dlg.nudRedialTime.Value = 5000
        ClickOK(dlg)
        Settings.Reload()
        Assert.Equal(20000, Settings.FaxDefeatRingTime)
        Assert.Equal(5000, Settings.FaxDefeatRedialTime)
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionCopyrightAndDescription()
        Dim Owner As New Form With {.Text = "MideRex  V1.0.0"}
        Owner.Show()
        Dim AboutBox As New frmAbout With {.Owner = Owner}
        AboutBox.Show()
        Application.DoEvents()
        Assert.Equal("About MideRex  V1.0.0", AboutBox.Text)
        Assert.Equal("MideRex", AboutBox.lblTitle.Text)
        Assert.Equal("Version 1.0.0.0", AboutBox.lblVersion.Text)
        Assert.Equal("Copyright © Zensavio", AboutBox.lblCopyright.Text)
        Assert.StartsWith("Keeps the client database", AboutBox.lblDescription.Text)
        AboutBox.Close()
        Owner.Close()
    End Sub

    ''' <summary>
    ''' Print and Print Preview take the window's client area as it shows on the screen.
    ''' </summary>
    <Fact>
    Public Sub PrintTakesThePictureOfTheWindow()
        Dim frm As New Form With {.ClientSize = New Size(300, 200)}
        frm.Controls.Add(New Panel With {.BackColor = Color.Red, .Bounds = New Rectangle(100, 50, 40, 30)})
        frm.Show()
        Application.DoEvents()
        Dim Printer As New PrintForm
        Printer.getFormImage(frm, False)
        Dim Picture As Bitmap = CType(GetType(PrintForm).GetField("formImage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Printer), Bitmap)
        Assert.Equal(frm.ClientSize, Picture.Size)
        Assert.Equal(Color.Red.ToArgb(), Picture.GetPixel(120, 65).ToArgb())
        Assert.NotEqual(Color.Red.ToArgb(), Picture.GetPixel(90, 65).ToArgb())
        frm.Close()
    End Sub

End Class
