' The program keeps its state in modules, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Where the built program and its database files are, and a scratch folder per test.
''' </summary>
Module TestFiles
    Public ReadOnly ProgramDir As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "..", "src", "bin", "Debug", "net48"))

    ''' <summary>
    ''' A new empty folder holding copies of the named files of the program folder.
    ''' </summary>
    Public Function ScratchDirWith(ParamArray Names As String()) As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "MicroLogTest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Dir)
        For Each Name As String In Names
            File.Copy(Path.Combine(ProgramDir, Name), Path.Combine(Dir, Name))
        Next
        Return Dir
    End Function

    ''' <summary>
    ''' A scratch folder laid out as the program folder the start needs: the databases it copies,
    ''' the pictures and the manual.
    ''' </summary>
    Public Function ScratchProgramDir() As String
        Dim Names As New List(Of String) From {"UsVeCb", "DxCb", "OthS", "SkelLog", "Manual.txt"}
        Names.AddRange(Directory.GetFiles(ProgramDir, "*.jpg").Select(Function(F) Path.GetFileName(F)))
        Return ScratchDirWith(Names.ToArray)
    End Function

    ''' <summary>
    ''' Makes an SQLite file from SQL text, as the build makes the program's database files.
    ''' </summary>
    Public Sub MakeDbFile(DbFile As String, Sql As String)
        Using Con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DbFile & ";Version=3")
            Con.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, Con)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads one value of the first row that an SQL query answers.
    ''' </summary>
    Public Function DbValue(DbFile As String, Sql As String) As String
        Using Con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & DbFile & ";Version=3")
            Con.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, Con)
                Return Convert.ToString(Cmd.ExecuteScalar())
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Answers the next dialogs the program shows, in turn, by clicking their buttons with these
    ''' captions.
    ''' </summary>
    Public Sub AnswerDialogsWith(ParamArray Captions As String())
        Dim Left As New Queue(Of String)(Captions)
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick,
            Sub()
                For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Dim B As Button = Buttons(F).FirstOrDefault(Function(X) X.Visible AndAlso String.Equals(X.Text.Replace("&", ""), Left.Peek(), StringComparison.OrdinalIgnoreCase))
                    If F.Modal AndAlso B IsNot Nothing Then
                        Left.Dequeue()
                        If Left.Count = 0 Then T.Stop()
                        B.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        T.Start()
    End Sub

    Private Function Buttons(C As Control) As IEnumerable(Of Button)
        Return C.Controls.OfType(Of Button).Concat(C.Controls.Cast(Of Control).SelectMany(Function(X) Buttons(X)))
    End Function
End Module
