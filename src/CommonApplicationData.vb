' Works out a machine-wide data folder under the common application data path, named after the
' application's company and product. It caches that path in a shared field and creates the folder
' when it is missing. It also lets callers add a full-control rule for the built-in Users group to
' a single file. Whichever of ApplicationDataDirectory or UpdateApplicationAccessToAllUsers runs
' first builds the path, and CreateFolder only reads the cached value, so it must run after one of
' them has filled it in.
Imports System
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Windows.Forms

Public Class CommonApplicationData
    'holds the shared Application Data directory
    Private Shared strApplicationDataDirectory As String

    Public Shared Sub GrantAccessToAllUsers( _
          ByVal FileName As String)
        Try
            ' A missing file is skipped without any message.
            If (File.Exists(FileName) = True) Then
                ' Get a FileSecurity object that represents the current security settings.
                Dim fileSecurityInfo As FileSecurity = New FileSecurity()
                ' Get the SID for the Builtin Users Group.
                Dim sidUsers As SecurityIdentifier = New SecurityIdentifier( _
                      WellKnownSidType.BuiltinUsersSid, Nothing)
                ' Add the FileSystemAccessRule to grant full control.
                Dim fileInfo As FileInfo = New FileInfo(FileName)
                ' Reads the file's current rules so the new rule is added alongside them rather
                ' than replacing them.
                fileSecurityInfo = fileInfo.GetAccessControl()

                Dim accessRule1 As AccessRule = New FileSystemAccessRule( _
                      sidUsers, _
                      FileSystemRights.FullControl, _
                      InheritanceFlags.None, _
                      PropagationFlags.InheritOnly, _
                      AccessControlType.Allow)
                ' Set the new access settings.
                Dim retVal As Boolean
                fileSecurityInfo.ModifyAccessRule(AccessControlModification.Add, accessRule1, retVal)
                fileInfo.SetAccessControl(fileSecurityInfo)
            End If
        Catch ex As PlatformNotSupportedException
            ' No access control lists on this system: the file keeps the rights it was made with.
        Catch ex As Exception
            ' Any other failure is reported in a message box instead of being thrown, so callers
            ' carry on without knowing the grant failed.
            MessageBox.Show("You need to run patch for user privileges." + vbCrLf + ex.Message, "Error")
        End Try
    End Sub

    Private Shared Sub CreateFolder()

        ' create missing folder elements and give access to all
        If Not Directory.Exists(strApplicationDataDirectory) Then
            ' CreateDirectory also makes any missing parent level, so the company folder and the
            ' product folder can both appear in this one call.
            CommonApplicationData.UpdateFolderAccess(Directory.CreateDirectory(strApplicationDataDirectory))
        End If

    End Sub

    Private Shared Function UpdateFolderAccess(ByVal directoryInfo As DirectoryInfo) As Boolean

        Dim fResult As Boolean = False

        Return (fResult)

    End Function

    Public Shared Sub UpdateApplicationAccessToAllUsers()

        If strApplicationDataDirectory = String.Empty Then
            ' Builds the same path as the ApplicationDataDirectory getter: the company name and
            ' then the product name as two nested folders under the common data path. Keep the two
            ' expressions in step.
            strApplicationDataDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & _
                My.Application.Info.CompanyName & "\" & _
                My.Application.Info.ProductName
        End If

        If Directory.Exists(strApplicationDataDirectory) = False Then
            CommonApplicationData.CreateFolder()
            ' Returning here means the folder access update runs once either way: through
            ' CreateFolder for a new folder, or directly below for an existing one.
            Exit Sub
        End If
        CommonApplicationData.UpdateFolderAccess(New DirectoryInfo(strApplicationDataDirectory))

    End Sub

    Public Shared ReadOnly Property ApplicationDataDirectory() As String
        Get
            If strApplicationDataDirectory = String.Empty Then
                strApplicationDataDirectory = _
                    Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & _
                    My.Application.Info.CompanyName & "\" & _
                    My.Application.Info.ProductName
            End If
            ' Makes sure the folder exists before handing back the path, so callers can write into
            ' it at once.
            If Directory.Exists(strApplicationDataDirectory) = False Then
                CommonApplicationData.CreateFolder()
            End If
            Return strApplicationDataDirectory
        End Get
    End Property

End Class
