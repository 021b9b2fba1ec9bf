Imports System.Text
Imports VELVANOR.SQLPopNet.SqlFunctions
Imports WebEQ
Imports System.IO
Imports System.Net
Imports system.Security.AccessControl
Imports Infragistics.Win.UltraWinGrid
Imports Microsoft.Win32
Imports Infragistics.Win.Misc
Imports System.Windows.Forms


''' <summary>
''' Serializes the instance's actual runtime type with XmlSerializer, so a derived class such as
''' Settings is written and read with its own public members. The file and URL overloads both end in
''' the stream overloads.
''' </summary>
Public Class SerializableData
    '/// base class for all persistable data files
    '/// implements save and load methods

    Public Function Save(ByVal filename As String) As Boolean
        ' Returns True only when the write finishes. Any failure is logged and shown through
        ' PostErrorLog, and the function then returns its default False.
        Try
            Dim myFile As New FileInfo(filename)
            Dim theDirectory As String = System.IO.Path.GetDirectoryName(filename)

            ' The missing parent folder is created first because FileStream does not create
            ' directories.
            If myFile.Directory.Exists = False Then
                Directory.CreateDirectory(theDirectory)
            End If

            ' FileMode.Create truncates an existing file, so the whole object is rewritten each
            ' time.
            Using myStream As New FileStream(filename, FileMode.Create)
                Me.Save(myStream)
            End Using
            Save = True
        Catch ex As Exception
            PostErrorLog("SD101", "Unable to save file " & filename & ": " & ex.Message, "SerializableData", "SaveFile")
        End Try

    End Function

    Public Function Save(ByVal stream As Stream) As Boolean
        ' Uses Me.GetType() rather than the base type so the serializer sees the derived class's
        ' properties.
        Dim mySerializer As New Xml.Serialization.XmlSerializer(Me.GetType())
        mySerializer.Serialize(stream, Me)
    End Function

    ''' <summary>
    ''' Callers always get an object of newType back. A missing file, or any read or parse failure,
    ''' yields a fresh default instance instead of an exception, so an empty Settings starts with no
    ''' entries.
    ''' </summary>
    Public Shared Function Load(ByVal filename As String, ByVal newType As Type) As Object
        Dim myFile As New FileInfo(filename)
        If myFile.Exists = False Then
            Return Activator.CreateInstance(newType)
        End If

        Try
            Using newfile As New FileStream(filename, FileMode.Open)
                Load = Load(newfile, newType)
            End Using
        Catch
            Return Activator.CreateInstance(newType)
        End Try
    End Function

    ''' <summary>
    ''' When IsURL is False, the first argument is treated as a local file name and passed to the
    ''' file overload.
    ''' </summary>
    Public Shared Function Load(ByVal url As String, ByVal newtype As Type, ByVal IsURL As Boolean) As Object
        If IsURL = False Then
            Return Load(url, newtype)
        End If

        ' Any network, HTTP or XML error is swallowed and replaced by a new empty instance, so an
        ' unreachable server looks the same as a document with no settings.
        Try
            ' Get a WebRequest object to the url
            Dim myWebRequest As WebRequest = WebRequest.Create(url)

            ' Get the WebResponse object
            Using myWebResponse As WebResponse = myWebRequest.GetResponse()

                ' The WebResponse supplies us with a Stream, 
                '   which is our information source
                Dim streamResponse As Stream = myWebResponse.GetResponseStream()

                'And then just use our normal Load(Stream) routine

                Dim loadResult As Object = Load(streamResponse, newtype)

                streamResponse.Close()

                Return loadResult
            End Using

        Catch ex As Exception
            Return Activator.CreateInstance(newtype)
        End Try

    End Function

    ''' <summary>
    ''' Throws on malformed XML or on a root element that does not match newType; the file and URL
    ''' overloads catch that and fall back to a default instance.
    ''' </summary>
    Public Shared Function Load(ByVal stream As Stream, ByVal newType As Type) As Object
        Dim mySerializer As New Xml.Serialization.XmlSerializer(newType)
        Return mySerializer.Deserialize(stream)
    End Function

End Class
''' <summary>
''' One name/value pair; both fields are public, so XmlSerializer writes them as child elements of
''' each Setting element.
''' </summary>
Public Class Setting
    Public Name As String
    Public Value As String
End Class
Public Class Settings
    Inherits SerializableData

    ''' <summary>
    ''' Holds the Setting objects in insertion order; it is excluded from the XML and reaches the
    ''' serializer only through Items.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Private mySets As New ArrayList

    ''' <summary>
    ''' The serializer reads and writes the list through this array, producing one Setting element
    ''' per entry directly under the root with no wrapper element.
    ''' </summary>
    <Xml.Serialization.XmlElement(ElementName:="Setting")> _
    Public Property Items() As Setting()
        Get
            ' With an empty list the bounds are 0 To -1, which gives a zero-length array, so empty
            ' settings serialize with no Setting elements.
            Dim newSets(0 To mySets.Count - 1) As Setting
            mySets.CopyTo(newSets)
            Return newSets
        End Get
        Set(ByVal Value As Setting())
            ' The setter replaces the whole list; a Nothing array leaves it empty.
            mySets.Clear()

            If Not (Value Is Nothing) Then
                For Each s As Setting In Value
                    mySets.Add(s)
                Next
            End If
        End Set
    End Property
    ''' <summary>
    ''' Returns the value of the first entry whose name matches, or an empty string when none does,
    ''' so a missing setting and a blank one look alike to callers.
    ''' </summary>
    Public Function GetSetting(ByVal SettingName As String) As String
        Dim l As Long

        For l = 0 To mySets.Count - 1
            Dim s As Setting = mySets(l)
            If s.Name = SettingName Then
                Return s.Value
            End If
        Next

        Return ""
    End Function

    ''' <summary>
    ''' Updates the first entry with that name in place, or appends a new entry when none exists, so
    ''' calls through this method never create a duplicate name.
    ''' </summary>
    Public Function SetSetting(ByVal SettingName As String, ByVal SettingValue As String) As Boolean
        Dim l As Long

        For l = 0 To mySets.Count - 1
            Dim s As Setting = mySets(l)
            If s.Name = SettingName Then
                s.Value = SettingValue
                Exit Function
            End If
        Next

        Dim newSetting As Setting = AddSetting()
        newSetting.Name = SettingName
        newSetting.Value = SettingValue
    End Function

    ''' <summary>
    ''' Removes only the first matching entry; an absent name leaves the list unchanged.
    ''' </summary>
    Public Function RemoveSetting(ByVal SettingName As String) As Boolean
        Dim l As Long

        For l = 0 To mySets.Count - 1
            Dim s As Setting = mySets(l)
            If s.Name = SettingName Then
                mySets.Remove(s)
                ' Leaving the loop right after Remove is required: the upper bound was fixed
                ' before the list shrank, so continuing would index past the end.
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Appends an empty entry and returns it so the caller can fill in Name and Value; it is
    ''' already part of the list.
    ''' </summary>
    Public Function AddSetting() As Setting
        Dim newSetting As New Setting
        mySets.Add(newSetting)
        Return newSetting
    End Function
End Class

Module Utility
    ''' <summary>
    ''' The three Settings objects are Nothing until the load routines below fill them.
    ''' </summary>
    Public mySettings As Settings
    Public myLicense As Settings
    Public myWebSettings As Settings
    Private theErrorLog As New ErrorLog

    Private _DataProvider As String

    Private _DatabasePath As String

    ''' <summary>
    ''' Replaces myLicense with the file contents, or with an empty Settings when the file is
    ''' missing or unreadable.
    ''' </summary>
    Public Sub GetLicenseFile()
        myLicense = Settings.Load(gLicenseFilename, GetType(Settings))
    End Sub

    Public Sub SaveLicenseFile()
        myLicense.Save(gLicenseFilename)
    End Sub


    ''' <summary>
    ''' Must run before MARSConnectionString or CompactTheDatabase is used, as both read
    ''' DatabasePath from mySettings.
    ''' </summary>
    Public Sub GetUserSettings()
        mySettings = Settings.Load(gUserSettingsFilename, GetType(Settings))
    End Sub

    Public Sub SaveUserSettings()
        mySettings.Save(gUserSettingsFilename)
    End Sub

    ''' <summary>
    ''' Contacts the URL only when gCheckForUpdate is "Y". Otherwise an empty Settings is used, and
    ''' BuildWebMessage then returns an empty message.
    ''' </summary>
    Public Function GetWebSettings(ByVal theURL As String) As Boolean
        If gCheckForUpdate = "Y" Then myWebSettings = Settings.Load(theURL, GetType(Settings), True) _
        Else myWebSettings = New Settings
    End Function


    Friend ReadOnly Property MARSConnectionString() As String
        Get
            ' Builds a Jet OLE DB connection string from the DatabasePath setting, wrapping the
            ' path in quotes so spaces in folder names survive.
            MARSConnectionString = "Provider='Microsoft.Jet.OLEDB.4.0';Data Source='" & mySettings.GetSetting("DatabasePath") & "';"
        End Get
    End Property

    ''' <summary>
    ''' Sums each character code times its 1-based position: "ab" gives 97*1 + 98*2 = 293, returned
    ''' as "293".
    ''' </summary>
    Public Function HashThePassword(ByVal thePassword As String) As String
        Dim theHash As Long = 0

        For i As Long = 0 To thePassword.Length - 1
            theHash = theHash + Asc(thePassword.Substring(i, 1)) * (i + 1)
        Next

        HashThePassword = theHash.ToString

        ' An empty input sums to 0 and is returned as an empty string.
        If HashThePassword = "0" Then HashThePassword = ""
    End Function

    ''' <summary>
    ''' Each output pair is the hex form of the key character plus the text character at the same
    ''' index, so the key must be at least as long as the text. "A" with key "B" gives 65 + 66 =
    ''' 131, written "83".
    ''' </summary>
    Public Function EncryptTheString(ByVal theString As String, ByVal theKey As String) As String
        Dim theNewString As New StringBuilder(theString)
        Dim theKeyString As New StringBuilder(theKey)
        Dim result As New StringBuilder
        Dim charvalue As Integer
        Dim resultchar As String

        For i As Integer = 0 To theNewString.Length - 1
            charvalue = Asc(theKeyString.Chars(i)) + Asc(theNewString.Chars(i))
            resultchar = Hex(charvalue)
            result.Append(resultchar)
        Next

        Return result.ToString

    End Function

    ''' <summary>
    ''' Reverses EncryptTheString by reading two hex digits at a time and subtracting the key
    ''' character at the same index: "83" with key "B" gives 131 - 66 = 65, which is "A".
    ''' </summary>
    Public Function DecryptTheString(ByVal theEncryptedString As String, ByVal theKey As String) As String
        Dim result As New StringBuilder
        Dim list(2) As Char
        Dim characters As String
        Dim charvalue As Integer

        ' Any error, such as a key shorter than the text or a non-hex pair, ends decoding, and the
        ' characters decoded so far are returned.
        Try
            Dim theEncryptedStringBuilder As New StringBuilder(theEncryptedString)
            Dim theKeyStringBuilder As New StringBuilder(theKey)

            For i As Integer = 0 To (theEncryptedStringBuilder.Length / 2 - 1)
                theEncryptedStringBuilder.CopyTo(i * 2, list, 0, 2)
                characters = list(0).ToString + list(1).ToString
                charvalue = CInt(("&H" & characters)) - Asc(theKeyStringBuilder.Chars(i))
                result.Append(Chr(charvalue))
            Next
        Catch ex As Exception

        End Try

        Return result.ToString

    End Function

    ''' <summary>
    ''' True only when the number is not empty and equals the value computed from the licensee name;
    ''' otherwise the function returns its default False.
    ''' </summary>
    Public Function ValidateLicense(ByVal theLicensee As String, ByVal theLicenseNumber As String) As Boolean
        If ComputeLicense(theLicensee) = theLicenseNumber And theLicenseNumber.Length > 0 Then
            Return True
        End If
    End Function

    ''' <summary>
    ''' Uses the same position-weighted character sum as HashThePassword with "130" in front: "ab"
    ''' gives "130293".
    ''' </summary>
    Public Function ComputeLicense(ByVal theLicensee As String) As String
        Dim theLicenseNumber As Long = 0

        For i As Long = 0 To theLicensee.Length - 1
            theLicenseNumber = theLicenseNumber + Asc(theLicensee.Substring(i, 1)) * (i + 1)
        Next

        ComputeLicense = "130" & theLicenseNumber.ToString

        ' An empty licensee sums to 0 and yields an empty string, which ValidateLicense never
        ' accepts.
        If ComputeLicense = "1300" Then ComputeLicense = ""

    End Function

    ''' <summary>
    ''' Sets or clears bit optNumber of theOptions, and any nonzero optValue sets it. For optNumber
    ''' 3 and options 5, setting gives 5 Or 8 = 13, and clearing it from 13 gives 13 And Not 8 = 5.
    ''' </summary>
    Public Function SetOption(ByVal optNumber As Integer, ByVal optValue As Integer, ByVal theOptions As Integer) As Long

        If optValue Then
            SetOption = theOptions Or 2 ^ optNumber
        Else
            SetOption = theOptions And (Not 2 ^ optNumber)
        End If
    End Function

    ''' <summary>
    ''' Returns 1 when bit optNumber is set and the default 0 otherwise: option 2 of 13 is set
    ''' because 13 And 4 = 4.
    ''' </summary>
    Public Function GetOption(ByVal optNumber As Integer, ByVal theOptions As Integer) As Integer

        If (theOptions And 2 ^ optNumber) > 0 Then GetOption = 1
    End Function

    ''' <summary>
    ''' Makes a timestamped copy of the database file in the same folder; the original file is left
    ''' as it is.
    ''' </summary>
    Public Sub CompactTheDatabase()
        '//get current database name and append a datestamp
        '//then copy database to that file name
        Try
            Dim theOldFileName As String = mySettings.GetSetting("DatabasePath")
            Dim theDirectory As String = IO.Path.GetDirectoryName(theOldFileName)
            Dim theNewFileName As String
            Dim theFileRoot As String = IO.Path.GetFileNameWithoutExtension(theOldFileName)
            ' The timestamp makes the name unique per minute, and the extension is always .mdb
            ' whatever the source file uses.
            theFileRoot = theFileRoot & " " & MakeBatchID() & ".mdb"

            theNewFileName = theDirectory & "\" & theFileRoot

            '//Attempt to copy file

            Try
                ' Two backups in the same minute get the same name, so the earlier copy is deleted
                ' first; File.Copy would throw if the target existed.
                If System.IO.File.Exists(theNewFileName) Then System.IO.File.Delete(theNewFileName)
                System.IO.File.Copy(theOldFileName, theNewFileName)
                MsgBox("Backup complete.  The backup file is named '" & theNewFileName & "'.", MsgBoxStyle.Information, "Database Backup")
            Catch ex As Exception
                PostErrorLog("U101", "Unable to delete backup and copy database: " & ex.Message, "Utility", "CompactTheDatabase")
            End Try
        Catch ex As Exception
            ' Reached when the DatabasePath setting cannot be handled as a path; failures of the
            ' copy itself are reported by the inner block.
            PostErrorLog("U103", "Unable to back up database - the backup file location may be in use: " & ex.Message, "Utility", "CompactTheDatabase")
        End Try

    End Sub
    '//make a BatchID based on today's date

    Function MakeBatchID() As String
        ' Produces year-month-day-hour-minute, with two-digit fields on a 24-hour clock separated
        ' by hyphens.
        MakeBatchID = Year(Now()) & "-" & Format(Now(), "MM") & "-" & Format(Now(), "dd") & "-" & _
        Format(Now(), "HH") & "-" & Format(Now(), "mm")
    End Function


    Public Function BuildInformalGreeting(ByVal InformalLastName As Integer, ByVal Salutation As String, _
        ByVal FirstName As String, ByVal LastName As String) As String

        ' An InformalLastName of 1 selects salutation plus last name; any other value uses the
        ' first name alone.
        If InformalLastName = 1 Then
            BuildInformalGreeting = Trim(Salutation & " " & LastName)
        Else
            BuildInformalGreeting = Trim(FirstName)
        End If
    End Function

    Public Function BuildFormalGreeting(ByVal Salutation As String, ByVal FirstName As String, ByVal LastName As String) As String

        ' Trim removes only outer spaces, so an empty first name leaves a double space between
        ' salutation and last name.
        BuildFormalGreeting = Trim(Salutation & " " & FirstName & " " & LastName)

    End Function

    Public Function BuildWebMessage() As String
        Dim sMsg As String = ""

        Try
            If myWebSettings Is Nothing Then Exit Try

            ' The description is returned only when the server's CurrentVersion is strictly newer
            ' than the running version. A missing or malformed version makes the Version
            ' constructor throw, and the catch leaves the message empty.
            Select Case New Version(myWebSettings.GetSetting("CurrentVersion"))
                Case Is > New Version(MARSVersion)
                    sMsg = myWebSettings.GetSetting("Description")
                Case New Version(MARSVersion)
                    sMsg = ""
                Case Else
                    sMsg = ""
            End Select
        Catch ex As Exception

        End Try

        Return sMsg
    End Function

    '//function to add CSV of an array to a report-string

    Public Function ReportAddArray(ByVal ReportString As String, ByVal CriteriaName As String, ByVal theArray() As String) As String

        ' Appends "Label: item, item " to the existing text: "Types" with A and B gives "Types: A,
        ' B ", and the trailing space separates it from the next criterion.
        Dim theString As System.Text.StringBuilder = New StringBuilder

        theString.Append(ReportString)

        theString.Append(CriteriaName)
        theString.Append(": ")
        ' An empty array still appends the label and colon.
        For i As Integer = 0 To theArray.Length - 1
            theString.Append(theArray(i))

            If i < (theArray.Length - 1) Then
                theString.Append(", ")
            Else
                theString.Append(" ")
            End If

        Next

        ReportAddArray = theString.ToString
    End Function
    Public Function ReportAddItem(ByVal reportstring As String, ByVal CriteriaName As String, ByVal theItem As String) As String

        ' An empty item leaves the report unchanged, so unused criteria are left out.
        If theItem.Length < 1 Then Return reportstring
        Dim theString As System.Text.StringBuilder = New StringBuilder

        theString.Append(reportstring)

        theString.Append(CriteriaName)
        theString.Append(": ")
        theString.Append(theItem)
        theString.Append(" ")

        Return theString.ToString
    End Function

    ''' <summary>
    ''' Records the error in the log first, then shows a modal message that waits until the user
    ''' closes it.
    ''' </summary>
    Public Sub PostErrorLog(ByVal theErrorNumber As String, ByVal theErrorMessage As String, _
                            ByVal theErrorModule As String, ByVal theErrorRoutine As String)

        theErrorLog.AddErrorLog(theErrorNumber, theErrorMessage, theErrorModule, theErrorRoutine)

        MessageBox.Show("An unexpected error occurred and has been recorded; if you were updating some information it was probably not saved.  Check your entries for accuracy and appropriateness; many errors are caused by entering blank, invalid or duplicate codes, or entering text where numbers are expected.  If this error or other errors happen repeatedly, contact the vendor for support." & ControlChars.CrLf & ControlChars.CrLf & "The error message is: " & theErrorMessage, "MARS Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    ''' <summary>
    ''' Returns True only if Send completes; any exception, including a malformed address or an
    ''' unreadable attachment, returns False. The sender, subject and server come from controls on
    ''' the main form.
    ''' </summary>
    Public Function SendEmailAsynch(ByVal theName As String, ByVal theAddress As String, ByVal theBody As String, ByVal theAttachment As String) As Boolean

        Try
            Dim smtpAddress As String
            SendEmailAsynch = True

            Using myMail As Mail.MailMessage = New Mail.MailMessage
                Dim myFromMailAddress As Mail.MailAddress = New Mail.MailAddress(gMainForm.MyEmailAddressBox.Text)
                Dim myAttachment As Mail.Attachment

                myMail.From = myFromMailAddress

                Dim myToMailAddress As Mail.MailAddress = New Mail.MailAddress(theAddress, theName)
                myMail.To.Add(myToMailAddress)

                myMail.Subject = gMainForm.SubjectBox.Text
                myMail.Body = theBody

                ' The body is marked as HTML when it contains an html tag in any letter case;
                ' otherwise it goes as plain text.
                If UCase(theBody).IndexOf("<HTML>") > -1 Then myMail.IsBodyHtml = True ' //if we detect html, then make it so

                ' Strings of four characters or fewer are treated as no attachment; a longer one
                ' must name a readable file.
                If theAttachment.Length > 4 Then ' //attach the specific file
                    myAttachment = New Mail.Attachment(theAttachment)

                    myMail.Attachments.Add(myAttachment)
                End If

                myMail.DeliveryNotificationOptions = Mail.DeliveryNotificationOptions.OnFailure

                smtpAddress = gMainForm.SMTPServerBox.Text

                Dim mySmtpClient As Mail.SmtpClient
                mySmtpClient = New Mail.SmtpClient(smtpAddress)

                ' When checked, the account name and password boxes are sent as credentials;
                ' otherwise the client keeps its default credential settings.
                If gMainForm.ServerCheckbox.Checked = True Then
                    Dim SMTPUserInfo As System.Net.NetworkCredential = New System.Net.NetworkCredential(gMainForm.EmailAccountNameBox.Text, gMainForm.EmailPasswordBox.Text)

                    mySmtpClient.UseDefaultCredentials = False
                    mySmtpClient.Credentials = SMTPUserInfo
                End If

                mySmtpClient.Send(myMail)
            End Using

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; a database null
    ''' becomes an empty string.
    ''' </summary>
    Public Function CleanString(ByVal theString As Object) As String

        If IsDBNull(theString) Then
            Return String.Empty
        Else
            Return Replace(theString, "'", "''")
        End If
    End Function

    ''' <summary>
    ''' Adds a nullable 50-character NameType text column to the Name table through ADOX, then
    ''' records version 203.
    ''' </summary>
    Public Function UpdateDatabaseTo203() As Boolean
        '//update database to 2.03 add NameType field to Name table

        Try
            Dim _Catalog As New ADOX.Catalog()
            Dim _Connection As New ADODB.Connection()
            Dim theName As MARSName

            _Connection.ConnectionString = MARSConnectionString
            _Connection.Open()
            _Catalog.ActiveConnection = _Connection

            '//Adding a column to a table
            Dim columnToAdd As New ADOX.Column()
            columnToAdd.Name = "NameType"
            columnToAdd.Type = ADOX.DataTypeEnum.adVarWChar
            columnToAdd.DefinedSize = 50
            columnToAdd.Attributes = ADOX.ColumnAttributesEnum.adColNullable
            ' If this append throws, the version update below is skipped because it comes
            ' afterwards.
            _Catalog.Tables("Name").Columns.Append(columnToAdd, ADOX.DataTypeEnum.adVarWChar, 50)

            _Catalog.ActiveConnection = Nothing
            _Catalog = Nothing
            _Connection.Close()
            _Connection = Nothing

            theName = New MARSName
            Dim Sql As String

            Sql = "Update LocalSetting set DatabaseVersion = 203"
            theName.ExecuteSQL(Sql, True)
        Catch ex As Exception
            PostErrorLog("U203", "Unable to update database to latest version.  If this error continues, contact the vendor for assistance.  Error: " & ex.Message, "Utility", "UpdateDatabase203")
        End Try
    End Function
    ''' <summary>
    ''' Widens several Name columns and changes two Activity columns to Double, one statement at a
    ''' time, then records version 204.
    ''' </summary>
    Public Function UpdateDatabaseTo204() As Boolean
        '//Update database to 2.0.4 change Name.State from 2 to 50 characters and Name

        Dim theString As String = ""

        ' theString is declared outside the Try so the failing statement can appear in the error
        ' message.
        Try
            Dim theName As New MARSName

            theString = "Alter Table Name Alter Column State Text (50)"
            theName.ExecuteSQL(theString, True)

            theString = "Alter Table Name Alter Column StreetAddress Text (255)"
            theName.ExecuteSQL(theString, True)

            theString = "Alter Table Name Alter Column Country Text (255)"
            theName.ExecuteSQL(theString, True)

            theString = "Alter Table Name Alter Column Honorific Text (50)"
            theName.ExecuteSQL(theString, True)

            theString = "Alter Table Name Alter Column Company Text (100)"
            theName.ExecuteSQL(theString, True)

            theString = "Alter Table Activity Alter Column Hours double"
            theName.ExecuteSQL(theString, True)

            theString = "Alter Table Activity Alter Column Amount double"
            theName.ExecuteSQL(theString, True)

            ' The version is written last, so if any earlier statement fails the version stays
            ' unchanged, though statements that already ran remain applied.
            theString = "Update LocalSetting set DatabaseVersion = 204"

            theName.ExecuteSQL(theString, True)
        Catch ex As Exception
            PostErrorLog("U204", "Unable to update database to latest version.  If this error continues, contact the vendor for assistance.  Error: " & ex.Message & ": " & theString, "Utility", "UpdateDatabase204")
        End Try
    End Function
End Module
