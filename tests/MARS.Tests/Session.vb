Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports Xunit

' WinForms on Mono runs one form at a time here: every MARS test shares the program's globals.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests need around the program: a database made from MARS's own schema, the way in
''' behind the licence check (as Login.DoTheResults does), and a user who answers dialogs.
''' </summary>
Friend Module Session

    ''' <summary>A new database from mars.sql, alone in a new folder.</summary>
    Function NewDatabase() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "mars-tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim db As String = Path.Combine(folder, "marsdata.mdb")
        Sql(db, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mars.sql")))
        Return db
    End Function

    ''' <summary>Runs SQL on the database file directly, beside the program.</summary>
    Function Sql(ByVal db As String, ByVal text As String) As Object
        Using c As New SqliteConnection("Data Source=" & db)
            c.Open()
            Using cmd As SqliteCommand = c.CreateCommand()
                cmd.CommandText = text
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Behind the licence check: the database in the settings, the user checked as Login does,
    ''' and the main form created and shown as Login.DoTheResults does.
    ''' </summary>
    Function OpenMainForm(ByVal db As String, Optional ByVal user As String = "admin", Optional ByVal password As String = "") As MainForm
        gMARSDirectory = Path.GetDirectoryName(db)
        gUserSettingsFilename = Path.Combine(gMARSDirectory, "mars.ini")
        gMergeDocumentsDirectory = Path.Combine(gMARSDirectory, "MergeDocuments")
        gLicenseFilename = Path.Combine(gMARSDirectory, "License.ini")
        GetUserSettings()
        GetLicenseFile()
        mySettings.SetSetting("DatabasePath", db)
        Dim hash As String = ""
        Assert.Equal("OK", theUser.CheckUserPassword(user, password, hash))
        gMainForm = New MainForm
        gMainForm.Show()
        Application.DoEvents()
        Return gMainForm
    End Function

    ''' <summary>Closes the form inside the program's loop, as a user does; only EndTheProgram (Application.Exit) ends the loop.</summary>
    Sub CloseTheProgram(ByVal form As MainForm)
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    closer.Stop()
                                    form.Close()
                                End Sub
        closer.Start()
        Application.Run()
    End Sub

    ''' <summary>The table a grid shows and edits.</summary>
    Function Table(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid) As DataTable
        Return CType(grid.DataSource, DataSet).Tables(grid.DataMember)
    End Function

    ''' <summary>Takes the form down without ending the test run (closing it ends the program).</summary>
    Sub Dispose(ByVal form As Form)
        form.Hide()
        form.Dispose()
        Application.DoEvents()
    End Sub

    ''' <summary>Raises a control's event the way a user's action does, e.g. Raise(button, "Click").</summary>
    Sub Raise(ByVal control As Object, ByVal eventName As String, Optional ByVal e As EventArgs = Nothing)
        Dim m As MethodInfo = control.GetType().GetMethod("On" & eventName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        m.Invoke(control, New Object() {If(e, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A merge document in the merge documents folder beside the database. The desktop cannot open
    ''' a document here (Mono runs only programs), so the document is a script that notes its opening.
    ''' </summary>
    Function MergeDocument(ByVal db As String) As String
        Directory.CreateDirectory(gMergeDocumentsDirectory)
        Dim document As String = Path.Combine(gMergeDocumentsDirectory, "Labels.sh")
        File.WriteAllText(document, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & Path.Combine(Path.GetDirectoryName(db), "opened.txt") & """" & vbLf)
        Diagnostics.Process.Start("chmod", "+x """ & document & """").WaitForExit()
        Return document
    End Function

    ''' <summary>
    ''' Merges through one of the form's merge buttons into a MergeData folder beside the database,
    ''' choosing the merge document as a user does, and gives the merge data's lines.
    ''' </summary>
    Function Merge(ByVal form As MainForm, ByVal db As String, ByVal button As Object) As String()
        gMergeDataDirectory = Path.Combine(Path.GetDirectoryName(db), "MergeData")
        Using New FileDialogAnswer(form.OpenFileDialog1, MergeDocument(db))
            Raise(button, "Click")
        End Using
        Return File.ReadAllLines(Path.Combine(gMergeDataDirectory, "MergeData.txt"))
    End Function

    ''' <summary>Whether the merge document was opened (it notes so within a few seconds).</summary>
    Function DocumentOpened(ByVal db As String) As Boolean
        Dim opened As String = Path.Combine(Path.GetDirectoryName(db), "opened.txt")
        For i As Integer = 1 To 50
            If File.Exists(opened) AndAlso File.ReadAllText(opened).Trim() = Path.Combine(gMergeDocumentsDirectory, "Labels.sh") Then Return True
            Threading.Thread.Sleep(100)
        Next
        Return False
    End Function

    ''' <summary>A private member of the form, e.g. Field(form, "gLookupCount").</summary>
    Function Field(ByVal form As Object, ByVal name As String) As Object
        Dim t As Type = form.GetType()
        Dim f As FieldInfo = t.GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If f IsNot Nothing Then Return f.GetValue(form)
        Return t.GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form, Nothing)
    End Function

    ''' <summary>Calls a private routine of the form, e.g. Invoke(form, "GetName", 3L).</summary>
    Function Invoke(ByVal form As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return form.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, args)
    End Function
End Module

''' <summary>
''' Answers every message box while it lives, the way a user would, with the given answer (OK by
''' default; whether the box has that button is not checked), and keeps what each box said.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private WithEvents _Timer As New Timer With {.Interval = 50}
    Public ReadOnly Seen As New List(Of String)
    Public Answer As DialogResult

    Public Sub New(Optional ByVal answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        _Timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                Dim text As Object = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                Seen.Add(f.Text & ": " & CStr(text))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Everything the boxes said, one line each.</summary>
    Public ReadOnly Property Said As String
        Get
            Return String.Join(vbLf, Seen)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Stop()
        _Timer.Dispose()
    End Sub
End Class

''' <summary>
''' Answers a file dialog of the program (e.g. form.SaveFileDialog1) while it lives, the way a user
''' would: the next time it shows, the given file name is typed and Open/Save pressed (Cancel for
''' no file name).
''' </summary>
Friend Class FileDialogAnswer
    Implements IDisposable

    Private WithEvents _Timer As New Timer With {.Interval = 50}
    Private ReadOnly _Dialog As FileDialog
    Public FileName As String

    Public Sub New(ByVal dialog As FileDialog, ByVal fileName As String)
        _Dialog = dialog
        Me.FileName = fileName
        _Timer.Start()
    End Sub

    Private Function Part(ByVal name As String) As Object
        Return GetType(FileDialog).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Dialog)
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _Timer.Tick
        Dim f As Form = CType(Part("form"), Form)
        If f IsNot Nothing AndAlso f.Visible Then
            If FileName Is Nothing Then CType(Part("cancelButton"), Button).PerformClick() : Return
            CType(Part("fileNameComboBox"), ComboBox).Text = FileName
            CType(Part("openSaveButton"), Button).PerformClick()
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Stop()
        _Timer.Dispose()
    End Sub
End Class
