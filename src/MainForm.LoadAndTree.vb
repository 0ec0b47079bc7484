' Startup and navigation code for the main form. On load it checks the O2EM, Media and screenshots
' folders stored in the Paths table of targetmdb, asks for a replacement when one is missing and
' writes it back. It then binds the lookup combos, checks the placeholder images and builds the
' game tree from games_total. Each tree node's Tag holds a game ID, which the selection, tab and
' high-score handlers read to know which record they act on. GetSettings must run before
' FillTreeView, because the tree queries filter on LangCombo.SelectedValue, and that combo is
' bound by GetSettings.
Imports System.Data.OleDb
Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The steps run in a set order: validate folders, make savestates, handle registry settings,
    ''' reload paths and combos, adjust for screen width, check images, set menus, pick language,
    ''' fill tree. Any failed check ends the process through End, so later steps never run.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FolderBrowserDialog1.ShowNewFolderButton = True
        Dim dir As DirectoryInfo
        Dim file As FileInfo
        Dim folder As String
        Dim answer As Object
        Dim screenwidth As Integer
        ' ShowDialog returns DialogResult.OK when a folder is chosen. Cancelling any
        ' of the three folder prompts ends the program at once.
        folder = DataAccess.GetValue(targetmdb, "Path", "Type", "O2EM", "Paths", True)
        dir = New DirectoryInfo(folder)
        ' A folder chosen here goes into both the text box and the matching Paths row, so the next
        ' start finds it. GetSettings later reloads the text box from the database anyway.
        If dir.Exists = False Then
            FolderBrowserDialog1.Description = "O2EM directory not found! Please select one"
            answer = FolderBrowserDialog1.ShowDialog()
            If answer = DialogResult.OK Then
                O2EM_Path.Text = FolderBrowserDialog1.SelectedPath
                DataAccess.UpdateDB(targetmdb, "Path", O2EM_Path.Text, "Paths", True, "Type", "O2EM")
            Else
                End
            End If
        End If
        folder = DataAccess.GetValue(targetmdb, "Path", "Type", "Media", "Paths", True)
        dir = New DirectoryInfo(folder)
        If dir.Exists = False Then
            FolderBrowserDialog1.Description = "Media directory not found! Please select one"
            answer = FolderBrowserDialog1.ShowDialog()
            If answer = DialogResult.OK Then
                Media_Path.Text = FolderBrowserDialog1.SelectedPath
                DataAccess.UpdateDB(targetmdb, "Path", Media_Path.Text, "Paths", True, "Type", "Media")
            Else
                End
            End If
        End If
        folder = DataAccess.GetValue(targetmdb, "Path", "Type", "screenshots", "Paths", True)
        dir = New DirectoryInfo(folder)
        If dir.Exists = False Then
            FolderBrowserDialog1.Description = "Screenshots directory not found! Please select one"
            answer = FolderBrowserDialog1.ShowDialog()
            If answer = DialogResult.OK Then
                Screenshot_Path.Text = FolderBrowserDialog1.SelectedPath
                DataAccess.UpdateDB(targetmdb, "Path", Screenshot_Path.Text, "Paths", True, "Type", "screenshots")
            Else
                End
            End If
        End If

        ' The savestates folder sits under the stored O2EM path. If creating it fails, the
        ' exception is caught and loading carries on.
        folder = DataAccess.GetValue(targetmdb, "Path", "Type", "o2em", "Paths", True) & "\savestates"
        dir = New DirectoryInfo(folder)
        If dir.Exists = False Then
            Try
                System.IO.Directory.CreateDirectory(folder)
            Catch

            End Try
        End If
        ' Picking the first entry means SortCombo.SelectedItem and SortCombo2.SelectedItem hold
        ' values by the time FillTreeView reads them.
        ShotFileType.SelectedIndex = 0
        SortCombo.SelectedIndex = 0
        SortCombo2.SelectedIndex = 0
        ' The result of FirstRun() picks the branch: either save the current settings and run
        ' BinScan, or load the stored settings.
        If FirstRun() Then
            saveRegSettings(True)
            BinScan()
        Else
            LoadRegSettings()
        End If
        ' This overwrites the three path boxes with the database values, and the image checks
        ' below use Media_Path.Text from here.
        GetSettings()
        screenwidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        ' The 800 option is forced, and ChangeTVBSize(800, False) called, only when the primary
        ' screen is exactly 800 pixels wide and Radio800 is not already checked. Other widths
        ' leave the radio buttons as loaded.
        If screenwidth = 800 Then
            If Radio800.Checked = False Then
                Radio800.Checked = True
                Radio1024.Checked = False
                ChangeTVBSize(800, False)
            End If
        End If
        ' Each of the five placeholder images must exist directly in the media folder. Checking
        ' stops at the first missing one: it shows a message, then End stops the program.
        file = New FileInfo(Media_Path.Text & "\no_screen.jpg")
        If file.Exists = False Then
            MsgBox("Please ensure that there is a no_screen.jpg in your media directory!")
            End
        End If
        file = New FileInfo(Media_Path.Text & "\no_box.jpg")
        If file.Exists = False Then
            MsgBox("Please ensure that there is a no_box.jpg in your media directory!")
            End
        End If

        file = New FileInfo(Media_Path.Text & "\no_cart.jpg")
        If file.Exists = False Then
            MsgBox("Please ensure that there is a no_cart.jpg in your media directory!")
            End
        End If

        file = New FileInfo(Media_Path.Text & "\no_index.jpg")
        If file.Exists = False Then
            MsgBox("Please ensure that there is a no_index.jpg in your media directory!")
            End
        End If

        file = New FileInfo(Media_Path.Text & "\no_extra.jpg")
        If file.Exists = False Then
            MsgBox("Please ensure that there is a no_extra.jpg in your media directory!")
            End
        End If
        ' MenuItem16 and MenuItem19 can be used only while the all-games view is selected.
        If all_games_radio.Checked = True Then
            MenuItem16.Enabled = True
            MenuItem19.Enabled = True
        Else
            MenuItem16.Enabled = False
            MenuItem19.Enabled = False
        End If
        ' hidden_lang.Text must hold a numeric language ID, or CLng throws. Setting SelectedValue
        ' selects the Languages row with that ID, and this must happen before the tree is filled
        ' so the query uses it.
        LangCombo.SelectedValue = CLng(hidden_lang.Text)
        ' Passing False means no node is re-expanded after the rebuild.
        FillTreeView(CStr(SortCombo.SelectedItem), False)
    End Sub
    ''' <summary>
    ''' Fills the three path boxes, then binds five combos, each to its own lookup table through one
    ''' connection, showing a text column and keeping ID as the value. If any read fails, a message
    ''' is shown and the method returns at once. The combos after it stay unbound, and the isinbox
    ''' items and volume labels are not set.
    ''' </summary>
    Private Sub GetSettings()
        O2EM_Path.Text = DataAccess.GetValue(targetmdb, "Path", "Type", "O2EM", "Paths", True)
        Media_Path.Text = DataAccess.GetValue(targetmdb, "Path", "Type", "Media", "Paths", True)
        Screenshot_Path.Text = DataAccess.GetValue(targetmdb, "Path", "Type", "Screenshots", "Paths", True)
        Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & targetmdb
        Dim theConn As OleDbConnection = New OleDbConnection()
        theConn.ConnectionString = cs
        ' When the connection is closed, the adapter opens and closes it itself. FillSchema loads
        ' the column definitions before Fill loads the rows.
        Dim theAdapter As OleDbDataAdapter = New OleDbDataAdapter("Select * from box_type ORDER BY version ", theConn)
        Dim theDataSet As DataSet = New DataSet
        Try
            theAdapter.FillSchema(theDataSet, SchemaType.Source, "box_type")
            theAdapter.Fill(theDataSet, "box_type")
        Catch ex As Exception
            MsgBox("DB read failed: " & ex.ToString())
            Return
        End Try
        Dim theTable As DataTable = theDataSet.Tables("box_type")
        Dim theView As DataView = theTable.DefaultView
        BoxTypeCombo.DataSource = theView
        BoxTypeCombo.DisplayMember = "Version"
        BoxTypeCombo.ValueMember = "ID"

        theAdapter = New OleDbDataAdapter("Select * from rarity ORDER BY rarity ", theConn)
        theDataSet = New DataSet
        Try
            theAdapter.FillSchema(theDataSet, SchemaType.Source, "rarity")
            theAdapter.Fill(theDataSet, "rarity")
        Catch ex As Exception
            MsgBox("DB read failed: " & ex.ToString())
            Return
        End Try
        theTable = theDataSet.Tables("rarity")
        theView = theTable.DefaultView
        RarityCombo.DataSource = theView
        RarityCombo.DisplayMember = "Rarity"
        RarityCombo.ValueMember = "ID"

        theAdapter = New OleDbDataAdapter("Select * from Release_Year ORDER BY year ", theConn)
        theDataSet = New DataSet
        Try
            theAdapter.FillSchema(theDataSet, SchemaType.Source, "release_year")
            theAdapter.Fill(theDataSet, "release_year")
        Catch ex As Exception
            MsgBox("DB read failed: " & ex.ToString())
            Return
        End Try
        theTable = theDataSet.Tables("release_year")
        theView = theTable.DefaultView
        ReleaseCombo.DataSource = theView
        ReleaseCombo.DisplayMember = "Year"
        ReleaseCombo.ValueMember = "ID"

        theAdapter = New OleDbDataAdapter("Select * from Manufacturers ORDER BY manufacturer", theConn)
        theDataSet = New DataSet
        Try
            theAdapter.FillSchema(theDataSet, SchemaType.Source, "Manufacturers")
            theAdapter.Fill(theDataSet, "Manufacturers")
        Catch ex As Exception
            MsgBox("DB read failed: " & ex.ToString())
            Return
        End Try
        theTable = theDataSet.Tables("Manufacturers")
        theView = theTable.DefaultView
        ManuCombo.DataSource = theView
        ManuCombo.DisplayMember = "Manufacturer"
        ManuCombo.ValueMember = "ID"


        ' The query has no ORDER BY, so the languages appear in whatever order the database
        ' returns.
        theAdapter = New OleDbDataAdapter("Select * from Languages", theConn)
        theDataSet = New DataSet
        Try
            theAdapter.FillSchema(theDataSet, SchemaType.Source, "Languages")
            theAdapter.Fill(theDataSet, "Languages")
        Catch ex As Exception
            MsgBox("DB read failed: " & ex.ToString())
            Return
        End Try
        theTable = theDataSet.Tables("Languages")
        theView = theTable.DefaultView
        LangCombo.DataSource = theView
        LangCombo.DisplayMember = "Language"
        LangCombo.ValueMember = "ID"

        theDataSet = Nothing
        theAdapter = Nothing
        theConn.Close()
        theConn = Nothing
        ' Items are appended rather than replaced, so every call of GetSettings adds another Yes
        ' and No.
        isinbox.Items.Add("Yes")
        isinbox.Items.Add("No")

        ' The labels show the current track bar values, for example a volume of 75 as "75 %" and a
        ' window size of 3 as "3 / 4".
        MusicLabel.Text = G7000_Volume.Value & " %"
        VoiceLabel.Text = G7000_VVolume.Value & " %"
        SizeLabel.Text = G7000_WSize.Value & " / 4"
        SpeedLabel.Text = G7000_SPEED.Value & " %"

    End Sub
    ''' <summary>
    ''' Clears and rebuilds TreeView1 from games_total for the selected language. Each node's Tag is
    ''' set to the row's ID and its check mark to Fav. The all view either nests variations under
    ''' their base game (hierarchical) or lists every row as a root. The fav view lists only
    ''' favourite rows, all as roots. When expandit is True, the root at the old selected index is
    ''' expanded again.
    ''' </summary>
    Private Sub FillTreeView(ByVal orderby As String, ByVal expandit As Boolean)
        Dim startp As Integer
        Dim i As Integer
        Dim adapter As OleDbDataAdapter
        Dim hierarchical As Boolean
        Dim dataSet As DataSet
        ' Maps a game ID to the index of its root node.
        Dim ParentNodes As New System.Collections.Generic.Dictionary(Of Long, Integer)
        Dim theConn As OleDbConnection
        Dim row As DataRow
        Dim orderby2 As String
        Dim SortItem As String


        ' Because of this start value the first variation row never matches, so titlenum resets to
        ' 0 for it.
        Dim old_Parent As Long = 999999999
        Dim titlenum As Integer = 0
        i = 0
        Dim varcount As Long

        Dim view As String
        ' The secondary sort column follows from the primary one. For example, "Title" with
        ' Ascending gives ORDER BY [Title] ASC, [Manufacturer] ASC.
        Select Case orderby
            Case "Title"
                SortItem = "Manufacturer"
            Case "Manufacturer"
                SortItem = "Title"
            Case "Year"
                SortItem = "Title"
        End Select
        If all_games_radio.Checked = True Then
            view = "all"
        Else
            view = "fav"
        End If
        ' Only the exact item "Descending" gives DESC; anything else sorts ascending.
        If SortCombo2.SelectedItem = "Descending" Then
            orderby2 = "DESC"
        Else
            orderby2 = "ASC"
        End If
        ' The hierarchical display mode is the only one in which EditFavButton is enabled.
        If dis_hier_radio.Checked = True Then
            hierarchical = True
            EditFavButton.Enabled = True
        Else
            hierarchical = False
            EditFavButton.Enabled = False
        End If
        ' startp must be read before Nodes.Clear, and there must be a selected node. Index is the
        ' node's position within its own parent's collection.
        If expandit = True Then
            startp = Me.TreeView1.SelectedNode.Index()
        End If
        ' The tree stays hidden while it is rebuilt and is shown again once the connection is
        ' closed.
        TreeView1.Visible = False
        Me.TreeView1.Nodes.Clear()
        Dim cs As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & targetmdb
        theConn = New OleDbConnection()
        theConn.ConnectionString = cs
        Select Case view
            Case "all"
                If hierarchical = True Then

                    ' The ASC or DESC in orderby2 applies to both the primary and the secondary column.
                    adapter = New OleDbDataAdapter("Select * from games_total where variation = 0 AND [LangID] = " & CLng(LangCombo.SelectedValue) & " ORDER BY [" & orderby & "] " & orderby2 & ", [" & SortItem & "] " & orderby2, theConn)
                    dataSet = New DataSet
                    adapter.Fill(dataSet, "games_total")

                    ' Nodes were just cleared, so the root added last is always at index i.
                    ' ParentNodes records that index under the game's ID so the child rows can
                    ' find their root.
                    For Each row In dataSet.Tables("games_total").Rows
                        TreeView1.Nodes.Add(row("title"))
                        TreeView1.Nodes(i).Tag = row("ID")
                        ParentNodes(row("ID")) = i
                        If row("Fav") Then
                            TreeView1.Nodes(i).Checked = True
                        Else
                            TreeView1.Nodes(i).Checked = False
                        End If
                        i = i + 1
                    Next
                    ' Variation holds the parent game's ID, and ordering by it keeps each parent's
                    ' children together. This query must run after the root loop has filled
                    ' ParentNodes.
                    adapter = New OleDbDataAdapter("Select * from games_Total where variation <> 0 AND [LangID] = " & CLng(LangCombo.SelectedValue) & " ORDER BY [Variation], [Manufacturer] " & orderby2, theConn)
                    dataSet = New DataSet
                    adapter.Fill(dataSet, "games_total")


                    ' titlenum is the child's position under its root. For example, Variation
                    ' values arriving as 12, 12, 15 give titlenum 0, 1, 0. This depends on the
                    ' rows being grouped by Variation. A Variation value with no root in
                    ' ParentNodes makes the dictionary lookup throw.
                    For Each row In dataSet.Tables("games_total").Rows
                        If old_Parent = row("Variation") Then
                            titlenum = titlenum + 1
                        Else
                            titlenum = 0
                        End If
                        TreeView1.Nodes(ParentNodes(row("Variation"))).Nodes.Add(row("title"))
                        TreeView1.Nodes(ParentNodes(row("Variation"))).Nodes(titlenum).Tag = row("ID")
                        If row("Fav") Then
                            TreeView1.Nodes(ParentNodes(row("Variation"))).Nodes(titlenum).Checked = True
                        Else
                            TreeView1.Nodes(ParentNodes(row("Variation"))).Nodes(titlenum).Checked = False
                        End If
                        old_Parent = row("Variation")
                        varcount = varcount + 1
                    Next


                    ' i counts roots and varcount counts children. For example, 40 roots and 12
                    ' variations show 40, 12 and a total of 52.
                    L_games_found.Text = i
                    L_variations_found.Text = varcount
                    total_games_label.Text = i + varcount
                Else
                    ' The flat listing puts every row, variations included, in as a root. varcount
                    ' stays 0, so the total equals i.
                    adapter = New OleDbDataAdapter("Select * from games_total where [LangID] = " & CLng(LangCombo.SelectedValue) & " ORDER BY[" & orderby & "] " & orderby2 & ", [" & SortItem & "] " & orderby2, theConn)
                    dataSet = New DataSet
                    adapter.Fill(dataSet, "games_total")

                    For Each row In dataSet.Tables("games_total").Rows
                        TreeView1.Nodes.Add(row("title"))
                        TreeView1.Nodes(i).Tag = row("ID")
                        ParentNodes(row("ID")) = i
                        If row("Fav") Then
                            TreeView1.Nodes(i).Checked = True
                        Else
                            TreeView1.Nodes(i).Checked = False
                        End If
                        i = i + 1
                    Next
                    L_games_found.Text = i
                    L_variations_found.Text = varcount
                    total_games_label.Text = i + varcount
                    'total games + total var
                End If
            Case "fav"
                ' The favourites view does not check the hierarchical setting. Its counts come
                ' from DataAccess.DBCount rather than from the rows shown.
                adapter = New OleDbDataAdapter("Select * from games_Total WHERE Fav = True AND [LangID] = " & CLng(LangCombo.SelectedValue) & " ORDER BY [" & orderby & "] " & orderby2 & ", [" & SortItem & "] " & orderby2, theConn)
                dataSet = New DataSet
                adapter.Fill(dataSet, "games_total")
                For Each row In dataSet.Tables("games_total").Rows
                    TreeView1.Nodes.Add(row("title"))
                    TreeView1.Nodes(i).Tag = row("ID")
                    ParentNodes(row("ID")) = i
                    If row("Fav") Then
                        TreeView1.Nodes(i).Checked = True
                    Else
                        TreeView1.Nodes(i).Checked = False
                    End If
                    i = i + 1
                Next
                L_games_found.Text = DataAccess.DBCount(targetmdb, True, 1)
                L_variations_found.Text = DataAccess.DBCount(targetmdb, False, 1)
                ' The total is worked out from the two label texts just set, converted back to
                ' numbers.
                total_games_label.Text = CLng(L_games_found.Text) + CLng(L_variations_found.Text)
            Case "flat"
        End Select
        adapter = Nothing
        dataSet = Nothing
        theConn.Close()
        TreeView1.Visible = True
        ' Expands the root at the saved index. If the new tree has no root at startp,
        ' Nodes(startp) throws.
        If expandit = True Then
            TreeView1.Nodes(startp).Expand()
        End If
        ' Gives the tree focus so keyboard navigation continues in it after a rebuild.
        TreeView1.Select()
    End Sub
    ''' <summary>
    ''' Each selection passes the current tab index and the node's game ID to feeddata, with 0 as
    ''' the third argument.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Call feeddata(TabControl1.SelectedIndex, CLng(e.Node.Tag), 0)
    End Sub
    ''' <summary>
    ''' Writes the three path boxes to their Paths rows. The browse buttons below change only the
    ''' boxes, so their choices are saved only when this button is clicked.
    ''' </summary>
    Private Sub SaveSettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsButton.Click

        DataAccess.UpdateDB(targetmdb, "Path", Media_Path.Text, "Paths", True, "Type", "Media")
        DataAccess.UpdateDB(targetmdb, "Path", O2EM_Path.Text, "Paths", True, "Type", "O2EM")
        DataAccess.UpdateDB(targetmdb, "Path", Screenshot_Path.Text, "Paths", True, "Type", "Screenshots")
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim strpath As String
        Dim answer As Object
        FolderBrowserDialog1.Description = "Select your O2EM directory"
        answer = FolderBrowserDialog1.ShowDialog()
        If answer = DialogResult.OK Then
            strpath = FolderBrowserDialog1.SelectedPath
            O2EM_Path.Text = strpath
        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim strpath As String
        Dim answer As Object

        FolderBrowserDialog1.Description = "Select your media directory"
        answer = FolderBrowserDialog1.ShowDialog()
        If answer = DialogResult.OK Then
            strpath = FolderBrowserDialog1.SelectedPath
            Media_Path.Text = strpath
        End If
    End Sub
    ''' <summary>
    ''' Double-clicking swaps the high-score label for its edit box so the value can be typed in.
    ''' </summary>
    Private Sub HScoreLabel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScoreLabel.DoubleClick
        HScoreLabel.Visible = False
        HScoreBox.Visible = True
        HScoreBox.Focus()
    End Sub
    Private Sub HScoreBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles HScoreBox.KeyPress
        ' Enter (13) commits the score: it updates the label and stores the text in the Highscore
        ' column of the games_total row whose ID is the selected node's Tag.
        If Asc(e.KeyChar) = 13 Then
            ' Cancel the keystroke so the text box does not accept it.
            e.Handled = True
            HScoreBox.Visible = False
            HScoreLabel.Text = HScoreBox.Text
            DataAccess.UpdateDB(targetmdb, "Highscore", HScoreBox.Text, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            HScoreLabel.Visible = True
            TreeView1.Focus()
        ElseIf Asc(e.KeyChar) = 27 Then
            HScoreBox.Visible = False
            HScoreLabel.Visible = True
            TreeView1.Focus()
        End If

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' With no selected node, reading SelectedNode.Tag raises an error. Resume Next then skips
        ' the whole Call, so feeddata is not run.
        On Error Resume Next
        Call feeddata(TabControl1.SelectedIndex, CLng(TreeView1.SelectedNode.Tag), 0)
    End Sub

End Class
