Imports System.Linq
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

''' <summary>
''' A program folder of a test's own: master.tvb made from the shipped master.sql, its Paths rows
''' pointed at the O2EM, Media and Screenshots folders beside it, and the media placeholders.
''' </summary>
Friend Class ProgramFolder
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "tvb-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Database As String = Path.Combine(Root, "master.tvb")
    Public ReadOnly Media As String = Path.Combine(Root, "Media")
    Public ReadOnly O2EM As String = Path.Combine(Root, "O2EM")
    Public ReadOnly Screenshots As String = Path.Combine(Root, "Screenshots")

    Public Sub New()
        ForgetSettings()
        Desktop.Clear()
        Directory.CreateDirectory(O2EM)
        Directory.CreateDirectory(Screenshots)
        Directory.CreateDirectory(Media)
        For Each placeholder In Directory.GetFiles("Media")
            File.Copy(placeholder, Path.Combine(Media, Path.GetFileName(placeholder)))
        Next
        Sql(File.ReadAllText("master.sql"))
        Sql("UPDATE Paths SET Path = ? || Path", Root & "/")
        TheVideopacBase.General.targetmdb = Database
    End Sub

    ''' <summary>
    ''' Runs SQL on the database, "?" bound to the values in order, and gives the first value.
    ''' </summary>
    Public Function Sql(ByVal text As String, ParamArray values As Object()) As Object
        Using connection As New SqliteConnection("Data Source=" & Database)
            connection.Open()
            Using command As New SqliteCommand(text, connection)
                For Each value In values
                    command.Parameters.Add(New SqliteParameter() With {.Value = value})
                Next
                Return command.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Adds a game with a title in each language (the second gets a "DE " in front) and gives its ID.
    ''' </summary>
    Public Function AddGame(ByVal title As String, Optional ByVal parent As Long = 0, Optional ByVal manufacturer As Long = 1, Optional ByVal year As Long = 1) As Long
        Dim id As Long = CLng(Sql("INSERT INTO games (Type, Manufacturer, Variation, ReleaseYear, Rarity) VALUES (1, ?, ?, ?, 1); SELECT last_insert_rowid()", manufacturer, parent, year))
        Sql("INSERT INTO game_titles (GID, LID, Title) VALUES (?, 1, ?), (?, 2, ?)", id, title, id, "DE " & title)
        Return id
    End Function

    ''' <summary>
    ''' A small JPEG picture in the media folder, as wide as asked.
    ''' </summary>
    Public Function Picture(ByVal name As String, ByVal width As Integer) As String
        Dim file As String = Path.Combine(Media, name)
        Using bitmap As New Drawing.Bitmap(width, 4)
            bitmap.Save(file, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Starts the main form as Main does, on this folder's database. Without the settings key it is
    ''' the first run, whose ROM scan prompt is cancelled.
    ''' </summary>
    Public Function Start() As TheVideopacBase.MainForm
        Dim form As New TheVideopacBase.MainForm()
        Dim firstRun As Boolean = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase") Is Nothing
        Dialogs.Answer(AddressOf form.Show, If(firstRun, {Dialogs.Click("Cancel")}, {}))
        Return form
    End Function

    Public Shared Sub ForgetSettings()
        Registry.CurrentUser.DeleteSubKeyTree("Software\TheVideopacBase", False)
    End Sub
End Class

''' <summary>
''' Answers the modal dialogs that the program opens while an action runs, in the order given, and
''' keeps what each one said: a message box's text, any other dialog's title and labels.
''' </summary>
Friend Module Dialogs

    Public Function Answer(ByVal action As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim said As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim current As Form = Nothing
        Dim reply As Action(Of Form) = Nothing
        Dim ticks As Integer
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If dialog Is Nothing Then Return
                If dialog IsNot current Then
                    ' A dialog shows the same form each time: once hidden, it counts as a new one.
                    current = dialog
                    AddHandler dialog.VisibleChanged, Sub() If Not dialog.Visible AndAlso current Is dialog Then current = Nothing
                    ticks = 0
                    Dim text As Reflection.FieldInfo = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    said.Add(If(text Is Nothing, dialog.Text & ": " & String.Join(" ", dialog.Controls.OfType(Of Label)().Select(Function(l) l.Text)), CStr(text.GetValue(dialog))))
                    reply = If(pending.Count = 0, Sub(d) d.DialogResult = DialogResult.Cancel, pending.Dequeue())
                End If
                ' Answered once the dialog has settled, and again while it stays open.
                If ticks Mod 10 = 1 Then reply(dialog)
                ticks += 1
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Assert.True(pending.Count = 0, "dialogs that did not show: " & pending.Count & "; shown: " & String.Join(" | ", said))
        Return said
    End Function

    ''' <summary>
    ''' Presses the dialog's button with this text.
    ''' </summary>
    Public Function Click(ByVal button As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Function

    ''' <summary>
    ''' Types a file's path into a file dialog and opens it.
    ''' </summary>
    Public Function Pick(ByVal file As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                   dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
               End Sub
    End Function

End Module

Friend Module Ui

    ''' <summary>
    ''' Raises a control's event as a user's action does, through its protected On... method.
    ''' </summary>
    Public Sub Raise(ByVal control As Object, ByVal onEvent As String, ByVal e As EventArgs)
        control.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    ''' <summary>
    ''' Clicks a button as a user does, on the tab that holds it.
    ''' </summary>
    Public Sub Press(ByVal button As IButtonControl)
        ShowTab(CType(button, Control))
        button.PerformClick()
    End Sub

    Public Sub ShowTab(ByVal control As Control)
        Dim page As TabPage = TryCast(control, TabPage)
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = page
        If control.Parent IsNot Nothing Then ShowTab(control.Parent)
    End Sub

    Public Sub DoubleClick(ByVal control As Control)
        Raise(control, "OnDoubleClick", EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Types one key into a control: 13 is Enter, 27 Escape.
    ''' </summary>
    Public Sub Key(ByVal control As Control, ByVal keyChar As Integer)
        Raise(control, "OnKeyPress", New KeyPressEventArgs(ChrW(keyChar)))
    End Sub

    ''' <summary>
    ''' Selects the first node, at any depth, whose text is this.
    ''' </summary>
    Public Function Choose(ByVal form As TheVideopacBase.MainForm, ByVal title As String) As TreeNode
        Dim found As TreeNode = Nodes(form.TreeView1.Nodes).First(Function(n) n.Text = title)
        form.TreeView1.SelectedNode = found
        Return found
    End Function

    ''' <summary>
    ''' Ends the tree's label edit as a user does: the text typed into its edit box, then Enter.
    ''' </summary>
    Public Sub TypeLabel(ByVal tree As TreeView, ByVal text As String)
        Dim box As TextBox = tree.Controls.OfType(Of TextBox)().First(Function(b) b.Visible)
        box.Text = text
        Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    Public Function Nodes(ByVal level As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return level.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(Nodes(n.Nodes)))
    End Function

End Module

''' <summary>
''' A desktop of the tests' own: an xdg-open first on PATH that writes down what it is given.
''' </summary>
Friend Module Desktop
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "tvb-desktop-" & Process.GetCurrentProcess().Id)
    Private ReadOnly log As String = Path.Combine(folder, "opened.txt")

    Sub New()
        Directory.CreateDirectory(folder)
        Script(Path.Combine(folder, "xdg-open"), "echo ""$1"" >> '" & log & "'")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub Clear()
        File.Delete(log)
    End Sub

    ''' <summary>
    ''' What the desktop was given since the last call; it starts on its own, so this waits for the
    ''' lines expected.
    ''' </summary>
    Public Function Opened(Optional ByVal expected As Integer = 1) As String()
        Dim lines As String() = {}
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While lines.Length < expected AndAlso waited.ElapsedMilliseconds < 5000
            Threading.Thread.Sleep(50)
            If File.Exists(log) Then lines = File.ReadAllLines(log)
        End While
        File.Delete(log)
        Return lines
    End Function

    ''' <summary>
    ''' An executable shell script.
    ''' </summary>
    Public Sub Script(ByVal file As String, ByVal body As String)
        IO.File.WriteAllText(file, "#!/bin/sh" & vbLf & body & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x """ & file & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub
End Module
