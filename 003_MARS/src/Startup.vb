' Starts and stops the application and holds the globals other code reads. Main shows a splash
' screen, builds paths from the config file, and loads the license and user settings, optionally
' from a file given as "/i path". It then either logs on automatically with the saved user and
' hash, shows the login form, or creates a default database on a first run. EndTheProgram saves
' user settings before exiting.
Imports System.Configuration

Module Startup
    Friend Const MARSVersion As String = "3.19"
    Friend Const MARSWebsiteURL As String = "http://www.cymemex.example/mars/"
    Friend Const MARSWebSettingsURL As String = "http://www.cymemex.example/mars/mars.xml"
    Friend Const MARSEmailAddress As String = "mailto:info@cymemex.example"
    Friend Const MARSPurchaseURL As String = "http://www.cymemex.example/mars/purchase.asp"
    Friend Const PasswordEncryptKey As String = "YOUR_PASSWORD_ENCRYPT_KEY"

    Friend gLoginForm As Login
    Friend gMainForm As MainForm
    Friend gSplashScreen As SplashScreen1

    Friend theUser As New Users

    Friend gLicensed As Boolean
    Friend gHoldHash As String
    Private theLocalSetting As New LocalSetting
    Friend gMergeDocumentsDirectory As String
    Friend gMergeDataDirectory As String
    Friend gUserSettingsFilename As String
    Friend gLicenseFilename As String
    Friend gMyDocuments As String
    Friend gMARSDirectory As String
    Friend gCheckForUpdate As String

    Public Sub Main()
        Try
            Dim aMARSArguments() As String = System.Environment.GetCommandLineArgs
            Dim blnShowStartForm As Boolean
            Dim strAutoLogon As String
            Dim strIniPath As String
            Dim strLoginID As String

            gSplashScreen = New SplashScreen1
            gSplashScreen.Show()

            ' This must run first, because it sets the default settings and license file names
            ' that the /i switch and the loaders below rely on.
            GetApplicationSettings()

            GetLicenseFile()

            ' Argument 0 is the program path, so "/i" and its file name need at least three
            ' entries.
            If aMARSArguments.Length > 2 Then
                If aMARSArguments(1) = "/i" Then
                    gUserSettingsFilename = aMARSArguments(2)
                End If
            End If

            GetUserSettings()

            GetWebSettings(MARSWebSettingsURL)

            ' An empty MergeDirectory setting is filled with the default from
            ' GetApplicationSettings; a saved one replaces that default.
            If mySettings.GetSetting("MergeDirectory") = "" Then
                mySettings.SetSetting("MergeDirectory", gMergeDocumentsDirectory)
            Else
                gMergeDocumentsDirectory = mySettings.GetSetting("MergeDirectory")
            End If

            gLicensed = ValidateLicense(myLicense.GetSetting("Licensee"), myLicense.GetSetting("LicenseNumber"))

            strIniPath = mySettings.GetSetting("DatabasePath")
            ' Unlicensed copies keep a database path only if it is on C:\. Clearing it sends
            ' startup down the new-user branch, which sets up the local default database.
            If gLicensed = False And Not strIniPath.StartsWith("C:\") Then strIniPath = ""

            strLoginID = mySettings.GetSetting("UserID")
            gHoldHash = mySettings.GetSetting("HashPassword")
            strAutoLogon = mySettings.GetSetting("AutoLogon")

            ' Auto-logon needs a database path, a saved user ID and AutoLogon "Y". The check
            ' passes an empty password together with the stored hash.
            If strIniPath.Length > 0 And strLoginID.Length > 0 And strAutoLogon = "Y" Then
                Dim theResult As String = theUser.CheckUserPassword(strLoginID & "", "", gHoldHash)

                If theResult = "OK" Then
                    theLocalSetting.GetLocalSetting()
                    ' The AllowAutoLogon option opens the main form straight away; without it Main still shows
                    ' the login form after a successful check.
                    blnShowStartForm = (GetOption(LocalSetting.DatabaseOptions.doAllowAutoLogon, theLocalSetting.LocalOptions) <> 0)
                    If blnShowStartForm = True Then
                        gMainForm = New MainForm
                        gMainForm.Show()
                        ' Run with no form keeps the message loop going after individual forms
                        ' close, until Application.Exit is called, as EndTheProgram does.
                        Application.Run()
                    Else
                        gLoginForm = New Login
                        gLoginForm.MessageLabel.Text = "Please log in"
                        gLoginForm.Show()
                        Application.Run()
                    End If
                Else
                    gLoginForm = New Login
                    ' A failed check shows the returned message on the login form instead of the
                    ' generic prompt.
                    gLoginForm.MessageLabel.Text = theResult
                    gLoginForm.Show()
                    Application.Run()
                End If
            Else
                If strIniPath.Length = 0 Then 'new user
                    InitializeNewDatabaseUser()
                    gLoginForm = New Login
                    ' In these branches the message loop ends when the login form closes.
                    Application.Run(gLoginForm)
                Else
                    gLoginForm = New Login
                    Application.Run(gLoginForm)
                End If
            End If
        Catch exp As Exception
            ' Any startup failure, including one inside the loaders above, is logged under code
            ' S001 instead of ending the process unhandled.
            PostErrorLog("S001", "Error while starting MARS.  Check the error message that follows; if this error continues try reinstalling MARS or contact Cymemex Software for assistance.  Error message is: " & exp.Message, "Startup", "Main")
        End Try
    End Sub

    Friend Sub EndTheProgram()
        Try
            ' Settings are written before Exit so that changes from this session persist.
            SaveUserSettings()
            Application.Exit()
        Catch exp As Exception
            PostErrorLog("S002", "Problem while closing MARS.  Check the error message that follows.  If this problem continues contact Cymemex Software for assistance.  Error message is: " & exp.Message, "Startup", "EndTheProgram")
        End Try
    End Sub

    Private Sub InitializeNewDatabaseUser()
        Try
            Dim foAccess As New System.IO.FileInfo(gMARSDirectory & "\marsdata.mdb")
            Dim strMessage As String
            ' The template database is copied only when marsdata.mdb does not exist, so existing
            ' data is never replaced here.
            If foAccess.Exists = False Then
                System.IO.File.Copy(Application.StartupPath & "\mars.md_", foAccess.FullName, True)
            End If

            ' Saving the path and the admin user makes the next start take the normal login route
            ' instead of this one.
            mySettings.SetSetting("DatabasePath", foAccess.FullName)
            mySettings.SetSetting("UserID", "admin")

            strMessage = "You may log into the default MARS database with a logon ID of 'admin' and a blank password." & vbCrLf & vbCrLf & _
                "If there is another MARS database you want to open instead, use the Browse button."
            MessageBox.Show(strMessage, "Welcome To MARS!", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch exp As Exception
            PostErrorLog("S113", "Unable to initialize new database - it may be in use by another program or user.  Error message is: " & exp.Message, "Startup", "InitializeNewDatabaseUser")
        End Try
    End Sub

    Private Sub GetApplicationSettings()
        'Get information from the environment and
        'store it for use later
        gMyDocuments = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        gUserSettingsFilename = gMyDocuments & "\mars.ini"

        ' The MARSDirectory key supplies the base folder, and the merge documents and license
        ' paths below are built from it.
        gMARSDirectory = ConfigurationManager.AppSettings("MARSDirectory")
        gMergeDataDirectory = ConfigurationManager.AppSettings("MergeDataDirectory")
        gCheckForUpdate = ConfigurationManager.AppSettings("CheckForUpdate")

        gMergeDocumentsDirectory = gMARSDirectory & "\MergeDocuments"
        gLicenseFilename = gMARSDirectory & "\License.ini"

    End Sub
End Module
