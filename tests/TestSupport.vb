Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports Mono.Data.Sqlite

''' <summary>
''' Shared steps of the tests: the program's culture, a project file in a temp folder made and
''' opened the way MainWindow does it, and answers to the message boxes the program shows.
''' </summary>
Public Module TestSupport

    ''' <summary>The program's default instance of MainWindow (My.Forms), as the code uses it.</summary>
    Public ReadOnly Property Main As MainWindow
        Get
            Return Global.Qualevo.My.MyProject.Forms.MainWindow
        End Get
    End Property

    Public Sub UseGermanCulture()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-DE")
    End Sub

    ''' <summary>A new folder under the temp path.</summary>
    Public Function NewTempFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "qualevo_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>Makes a new project file as the "Neu" button does (CreatNewProject) and returns its path.</summary>
    Public Function CreateProject() As String
        UseGermanCulture()
        Dim file As String = Path.Combine(NewTempFolder(), "projekt.mdb")
        DataBaseCenter.CreatNewProject(file)
        Return file
    End Function

    ''' <summary>Opens a project file through MainWindow's own StartProject, as "Öffnen" does.</summary>
    Public Sub OpenProject(file As String)
        UseGermanCulture()
        Main.OpenFileDialog_DBFile.FileName = file
        Dim m As MethodInfo = GetType(MainWindow).GetMethod("StartProject", BindingFlags.Instance Or BindingFlags.NonPublic)
        m.Invoke(Main, Nothing)
    End Sub

    ''' <summary>
    ''' Answers every message box that opens while action runs with the given result, and a file
    ''' dialog (if given) with filePath as the chosen file. Returns the texts of the message boxes seen.
    ''' </summary>
    Public Function AnswerDialogs(answer As DialogResult, action As Action, Optional fileDialog As FileDialog = Nothing, Optional filePath As String = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               If fileDialog IsNot Nothing AndAlso Application.OpenForms.Cast(Of Form).Any(Function(f) f.Modal AndAlso f.GetType().Name = "DialogForm") Then
                                   ' Mono's file dialog: type the name and press its Open/Save button.
                                   Dim d As FileDialog = fileDialog
                                   fileDialog = Nothing
                                   Dim fl As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
                                   CType(GetType(FileDialog).GetField("fileNameComboBox", fl).GetValue(d), ComboBox).Text = filePath
                                   CType(GetType(FileDialog).GetField("openSaveButton", fl).GetValue(d), Button).PerformClick()
                               End If
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                       seen.Add(f.Text & ": " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)) & MessageTextOf(f))
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Function MessageTextOf(f As Form) As String
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If fi Is Nothing Then Return ""
        Return " " & CStr(fi.GetValue(f))
    End Function

    ''' <summary>One value read from the project file with SQLite directly, beside the program's connection.</summary>
    Public Function QueryScalar(file As String, sql As String) As Object
        Using c As New SqliteConnection("Data Source=" & file)
            c.Open()
            Using cmd As New SqliteCommand(sql, c)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Runs act on the first visible form of type T once ready(T) holds (inside a modal loop).</summary>
    Public Function WhenShown(Of T As Form)(ready As Func(Of T, Boolean), act As Action(Of T)) As System.Windows.Forms.Timer
        Dim tm As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f As T In Application.OpenForms.OfType(Of T)().ToList()
                                    If f.Visible AndAlso ready(f) Then
                                        tm.Stop()
                                        act(f)
                                        Exit For
                                    End If
                                Next
                            End Sub
        tm.Start()
        Return tm
    End Function

End Module
