Imports System.IO

Module mdlMain

    Friend MainForm As frmMain
    Private StartUpForm As frmStartup
    Friend DebugFileName As String = "Debug.log"

    <STAThread()> _
    Sub main()
        Dim appCreated = False
        Const charseperator As String = "\"
        ' Backslashes are replaced because mutex names treat a backslash as a namespace separator.
        Const charToBeReplaced As String = "_"

        'To prevent multiple copies of the application running
        Dim mutex = New System.Threading.Mutex(True, Application.UserAppDataPath.Replace(charseperator, charToBeReplaced), appCreated)

        ' Only the first copy owns the mutex; a later copy exits without showing any window.
        If appCreated Then
            'Allows the Application to take on the look of XP
            Application.EnableVisualStyles()

            'Show the splash screen
            StartUpForm = New frmStartup
            StartUpForm.Show()
            Dim DatabaseReady As Boolean = False
            ' Lets the splash paint before the database check; no message loop runs before Application.Run.
            Application.DoEvents()

            Try
                Call CommonApplicationData.UpdateApplicationAccessToAllUsers()

                'Assess the database and see if it is correct. Update if required.
                Dim DatabaseCreator As New clsDatabaseCreator
                If DatabaseCreator.CheckDatabase() = False Then
                    MessageBox.Show("Database update failed. Please contact software supplier for assistance.", "Database Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    CloseStartUpForm()
                    Exit Sub
                End If
                DatabaseReady = True
                ' Repaints the splash, since no message loop runs before Application.Run.
                StartUpForm.Update()

                'Delete Old Debug Log Files each time app is invoked and create a permission for each new debug file
                DebugFileName = CommonApplicationData.ApplicationDataDirectory & "\" & DebugFileName
                ' Deleting first makes the append-mode writer below start a fresh file.
                File.Delete(DebugFileName)
                'Create new Debug File each time app is run
                Dim fs As New StreamWriter(DebugFileName, True)
                fs.WriteLine(Application.ProductName & " Version " & Application.ProductVersion)
                fs.Close()
                Call CommonApplicationData.GrantAccessToAllUsers(DebugFileName)
            Catch ex As Exception
                ' Startup errors are reported; the main window still opens unless the database step did not complete.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                If Not DatabaseReady Then
                    CloseStartUpForm()
                    Exit Sub
                End If
            End Try

            MainForm = New frmMain
            Try
                Application.Run(MainForm)
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
            ' Keeps the mutex reachable until the main window closes, so ownership lasts the whole
            ' run.
            GC.KeepAlive(mutex)
        End If
    End Sub

    Friend Sub CloseStartUpForm()
        StartUpForm.Close()
        StartUpForm.Dispose()
        StartUpForm = Nothing
    End Sub

End Module
