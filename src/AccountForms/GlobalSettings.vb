Namespace AccountForms

    Module GlobalSettings

        Public ReadOnly ProductName As String = ""
        Public ReadOnly StartDate As Date = #3/15/2018#
        ''' <summary>
        ''' The trial length in days counts from StartDate.
        ''' </summary>
        Public ReadOnly TrialDays As Long = 120
        Public CurrentUser As String
        ''' <summary>
        ''' A Byte, so the user level ranges 0 to 255.
        ''' </summary>
        Public UserLevel As Byte
        Private _inputForm As InputForm
        Private _configFile As String
        Public DatabasePath As String
        Private _registerCode As String
        Public IsRegistered As Boolean

        ''' <summary>
        ''' The part library as last read by RefreshData; Nothing until then.
        ''' </summary>
        Public PartCache As DataTable
        Private Const PartSchema As String = "CREATE TABLE IF NOT EXISTS Parts (PartCode TEXT PRIMARY KEY, PartName TEXT NOT NULL, PartSpec TEXT);" &
            "CREATE TABLE IF NOT EXISTS Classes (ClassCode TEXT PRIMARY KEY, ClassName TEXT)"
        Private Const UserSchema As String = "CREATE TABLE IF NOT EXISTS Users (UserName TEXT PRIMARY KEY, Password TEXT, UserLevel INTEGER)"

        ''' <summary>
        ''' Each line of the settings file holds appName, section, key and value, split by tabs.
        ''' </summary>
        Private Function ReadSettings() As List(Of String())
            If Not IO.File.Exists(ConfigFile()) Then Return New List(Of String())
            Return IO.File.ReadAllLines(ConfigFile()).Select(Function(line) line.Split(ControlChars.Tab)).Where(Function(f) f.Length = 4).ToList()
        End Function

        ''' <summary>
        ''' The settings file, ExcelAddIn2\settings.txt under the user's application-data folder.
        ''' </summary>
        Private Function ConfigFile() As String
            If _configFile Is Nothing Then
                Dim folder As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "ExcelAddIn2")
                IO.Directory.CreateDirectory(folder)
                _configFile = IO.Path.Combine(folder, "settings.txt")
            End If
            Return _configFile
        End Function

        Public Function GetSetting(ByVal appName As String, ByVal section As String, ByVal key As String) As String
            Dim found As String() = ReadSettings().FirstOrDefault(Function(f) f(0) = appName AndAlso f(1) = section AndAlso f(2) = key)
            Return If(found Is Nothing, Nothing, found(3))
        End Function

        Public Sub SaveSetting(ByVal appName As String, ByVal section As String, ByVal key As String, ByVal setting As Object)
            Dim lines As List(Of String()) = ReadSettings()
            lines.RemoveAll(Function(f) f(0) = appName AndAlso f(1) = section AndAlso f(2) = key)
            lines.Add({appName, section, key, CStr(setting)})
            IO.File.WriteAllLines(ConfigFile(), lines.Select(Function(f) String.Join(ControlChars.Tab, f)))
        End Sub

        ''' <summary>
        ''' True when registered, or while today lies within TrialDays of StartDate.
        ''' </summary>
        Public Function CheckLicense() As Boolean
            Return IsRegistered OrElse (Today >= StartDate AndAlso Today < StartDate.AddDays(TrialDays))
        End Function

        Public Sub ResetSettings()
            IO.File.WriteAllText(ConfigFile(), "")
            DatabasePath = Nothing
            CurrentUser = Nothing
            UserLevel = 0
            FlushCache()
        End Sub

        ''' <summary>
        ''' Reads the part library at DatabasePath into PartCache, ordered by code, a missing spec as
        ''' ""; no library, no parts.
        ''' </summary>
        Public Sub RefreshData()
            Dim parts As New DataTable("Parts")
            If String.IsNullOrEmpty(DatabasePath) Then
                parts.Columns.Add("PartCode")
                parts.Columns.Add("PartName")
                parts.Columns.Add("PartSpec")
            Else
                Using connection As SqliteConnection = OpenLibrary(), adapter As New SqliteDataAdapter("SELECT PartCode, PartName, IFNULL(PartSpec, '') AS PartSpec FROM Parts ORDER BY PartCode", connection)
                    adapter.Fill(parts)
                End Using
            End If
            PartCache = parts
        End Sub

        Public Sub FlushCache()
            PartCache = Nothing
        End Sub

        ''' <summary>
        ''' The cached parts, read first when there are none yet.
        ''' </summary>
        Public Function GetParts() As DataTable
            If PartCache Is Nothing Then RefreshData()
            Return PartCache
        End Function

        Public Function OpenLibrary() As SqliteConnection
            Return OpenDatabase(DatabasePath, PartSchema)
        End Function

        Public Function OpenMaster(ByVal path As String) As SqliteConnection
            Return OpenDatabase(path, UserSchema)
        End Function

        ''' <summary>
        ''' Opens a SQLite file, creating it and its tables when they are not there yet.
        ''' </summary>
        Private Function OpenDatabase(ByVal path As String, ByVal schema As String) As SqliteConnection
            Dim connection As New SqliteConnection("Data Source=" & path)
            connection.Open()
            Using command As New SqliteCommand(schema, connection)
                command.ExecuteNonQuery()
            End Using
            Return connection
        End Function

        ''' <summary>
        ''' Asks one line of text in the input form; Nothing when cancelled.
        ''' </summary>
        Public Function AskInput(ByVal prompt As String, ByVal defaultText As String, Optional ByVal masked As Boolean = False) As String
            If _inputForm Is Nothing OrElse _inputForm.IsDisposed Then _inputForm = New InputForm()
            Return _inputForm.Ask(prompt, defaultText, masked)
        End Function

    End Module

End Namespace
