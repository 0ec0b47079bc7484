' Handles the form's game-editing actions: creating, renaming and deleting games and their
' variations in the tree, and editing single detail fields, which are written straight to the
' database in targetmdb through InsertDB5, InsertDB3, UpdateDB, UpdateDB3 and DelDB. Creating an
' entry takes two steps. A menu click inserts a placeholder games row, sets hidden_new_game to
' "yes_new" or "yes_var" and opens a label edit on an "Untitled" node. TreeView1_AfterLabelEdit
' then writes title rows for the newest auto-number, or deletes the placeholder if the label is
' empty, and in every case resets the flag to "no". Most field edits swap a display label for an
' editor and key their update on the selected node's Tag, which holds the game ID, before handing
' focus back to the tree.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO

Imports TheVideopacBase.fenratia.Security.Cryptography

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switching to favourites first disables the new-game and add-variation menu items and the
    ''' edit-favourite button, then rebuilds the tree with the current sort order.
    ''' </summary>
    Private Sub fav_radio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fav_radio.Click

        MenuItem16.Enabled = False
        MenuItem19.Enabled = False
        EditFavButton.Enabled = False
        FillTreeView(SortCombo.SelectedItem, False)

        TreeView1.Focus()

    End Sub

    ''' <summary>
    ''' This and the next three slider handlers only return focus to the tree once the mouse button
    ''' is released after changing a setting.
    ''' </summary>
    Private Sub G7000_Volume_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles G7000_Volume.MouseUp

        TreeView1.Focus()

    End Sub


    Private Sub G7000_VVolume_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles G7000_VVolume.MouseUp

        TreeView1.Focus()

    End Sub

    Private Sub G7000_WSize_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles G7000_WSize.MouseUp

        TreeView1.Focus()

    End Sub

    Private Sub G7000_SPEED_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles G7000_SPEED.MouseUp

        TreeView1.Focus()

    End Sub


    ''' <summary>
    ''' Starts the new-game flow. The flag must be set before BeginEdit, because
    ''' TreeView1_AfterLabelEdit reads it to decide between adding titles for a new entry and
    ''' renaming an existing one.
    ''' </summary>
    Private Sub MenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem16.Click


        hidden_new_game.Text = "yes_new"
        ' Inserts the placeholder games row with "1","1","0","1","1" for Type, Manufacturer,
        ' Variation, ReleaseYear and Rarity. A Variation of "0" matches the check in
        ' TreeView1_MouseDown, which enables adding variations only where that value is 0.
        InsertDB5(targetmdb, "Type", "Manufacturer", "Variation", _
        "ReleaseYear", "Rarity", "games", False, "1", "1", "0", "1", "1")
        ' The node is appended as the last root node, so both the edit below and the cleanup after
        ' an empty label address it as Nodes.Count - 1.
        TreeView1.Nodes.Add("Untitled")
        ' LabelEdit has to be on for BeginEdit to open the editor. TreeView1_AfterLabelEdit
        ' switches it off again.
        TreeView1.LabelEdit = True
        TreeView1.Nodes.Item(TreeView1.Nodes.Count - 1).BeginEdit()

    End Sub

    ''' <summary>
    ''' Deletes a game only after a Yes answer. No and Cancel both leave the database unchanged.
    ''' </summary>
    Private Sub MenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem17.Click


        'full game deletion
        Dim iResult As Integer

        iResult = MsgBox("Do you really want to remove " & TreeView1.SelectedNode.Text & " and all variations ?", _
                         MsgBoxStyle.Exclamation + MsgBoxStyle.YesNoCancel, "Caution!")

        If iResult = MsgBoxResult.Yes Then

            ' The selected node's Tag serves as the game ID for all five deletions: the game's own
            ' row, every games row whose variation column points to it, and its title, screenshot
            ' and extra-picture rows keyed by GID.
            DelDB(targetmdb, "games", False, "ID", TreeView1.SelectedNode.Tag)
            DelDB(targetmdb, "games", False, "variation", TreeView1.SelectedNode.Tag)
            DelDB(targetmdb, "game_titles", False, "GID", TreeView1.SelectedNode.Tag)
            DelDB(targetmdb, "screenshots", False, "GID", TreeView1.SelectedNode.Tag)
            DelDB(targetmdb, "extra_pics", False, "GID", TreeView1.SelectedNode.Tag)
            ' The tree is rebuilt so the removed node and its children disappear from view.
            FillTreeView(SortCombo.SelectedItem, False)

            TreeView1.Focus()

        End If

    End Sub


    Private Sub LangCombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LangCombo.SelectedIndexChanged

        ' The tree is refilled only when the combo's SelectedValue is numeric, so a value that is
        ' not a language ID never triggers a rebuild.
        If IsNumeric(LangCombo.SelectedValue) Then

            FillTreeView(SortCombo.SelectedItem, False)

            TreeView1.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Because hidden_new_game is not set to a creation flag here, TreeView1_AfterLabelEdit treats
    ''' the edited text as a rename in the current language.
    ''' </summary>
    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click

        'rename title
        TreeView1.LabelEdit = True
        TreeView1.SelectedNode.BeginEdit()

    End Sub

    ''' <summary>
    ''' Completes all three label-edit flows: titles for a new game or variation, a rename, or
    ''' removal of a placeholder. Visual Basic compares Nothing as equal to an empty string, so an
    ''' edit cancelled without changes (e.Label is Nothing) also takes the removal branch, the same
    ''' as a cleared label.
    ''' </summary>
    Private Sub TreeView1_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit

        Dim connstring As String
        Dim conn As OleDbConnection
        Dim adapt As OleDbDataAdapter
        Dim data_set As DataSet
        Dim u As DataRow

        If e.Label <> "" Then

            If hidden_new_game.Text = "yes_new" Or hidden_new_game.Text = "yes_var" Then

                ' Jet OLE DB connection to the database file named by targetmdb, opened only to
                ' read the list of languages.
                connstring = _
                "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _
                targetmdb

                conn = New OleDbConnection()
                conn.ConnectionString = connstring

                adapt = New OleDbDataAdapter("Select * from languages", conn)
                data_set = New DataSet()
                adapt.Fill(data_set, "languages")

                ' One game_titles row is written per language, all with the same label and GID.
                ' For example, three language rows give three title rows, so the new entry has a
                ' title whichever language is selected later.
                For Each u In data_set.Tables("languages").Rows
                    ' Each row gets LID from the language's ID, GID from GetLastAuto(targetmdb),
                    ' and the entered label as Title.
                    InsertDB3(targetmdb, "LID", "GID", "game_titles", False, "Title", u.Item("ID"), _
                        GetLastAuto(targetmdb), e.Label)
                Next

                conn.Close()

                adapt = Nothing
                data_set = Nothing

                ' A new game is reselected among the root nodes. A variation is looked up by
                ' SelectTargetSubnode among the children of expanded root nodes.
                If hidden_new_game.Text = "yes_new" Then
                    FillTreeView("Title", False)
                    SelectTargetNode(GetLastAuto(targetmdb))
                Else
                    FillTreeView("Title", True)
                    SelectTargetSubnode(GetLastAuto(targetmdb))
                End If

            Else
                ' A plain rename updates only the game_titles row that matches both this game's
                ' Tag and the language chosen in LangCombo. Titles in other languages keep their
                ' text.
                UpdateDB3(targetmdb, "Title", e.Label, "Game_titles", False, "GID", TreeView1.SelectedNode.Tag, "LID", LangCombo.SelectedValue)
            End If

        Else

            ' An empty label right after creation deletes the placeholder games row (the last
            ' auto-number) and its "Untitled" node, so no nameless entry stays in the database.
            If hidden_new_game.Text = "yes_new" Then
                DelDB(targetmdb, "games", True, "ID", GetLastAuto(targetmdb))
                TreeView1.Nodes.Item(TreeView1.Nodes.Count - 1).Remove()
            ElseIf hidden_new_game.Text = "yes_var" Then
                DelDB(targetmdb, "games", True, "ID", GetLastAuto(targetmdb))
                ' For a variation, the placeholder was added as the last child of the root node at
                ' the selected node's index, so that child is the one removed.
                TreeView1.Nodes.Item(TreeView1.SelectedNode.Index()).Nodes.Item(TreeView1.Nodes.Item(TreeView1.SelectedNode.Index()).Nodes.Count - 1).Remove()
            End If

        End If

        ' Resetting both values means the next label edit counts as a rename unless a menu sets
        ' the flag again.
        TreeView1.LabelEdit = False
        hidden_new_game.Text = "no"


    End Sub


    ''' <summary>
    ''' Selects the root node whose Tag equals targetid. The loop does not stop at a match, so the
    ''' last matching node wins, and with no match the selection stays as it was.
    ''' </summary>
    Private Sub SelectTargetNode(ByVal targetid As Long)

        'return with focus after rename-call

        Dim i As Integer

        For i = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes.Item(i).Tag = targetid Then
                TreeView1.SelectedNode = TreeView1.Nodes.Item(i)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Like SelectTargetNode, but searches only the children of expanded root nodes. A variation
    ''' under a collapsed parent is not selected.
    ''' </summary>
    Private Sub SelectTargetSubnode(ByVal targetid As Long)

        'return with focus after rename-call

        Dim i As Integer
        Dim j As Integer

        For i = 0 To TreeView1.Nodes.Count - 1
            If TreeView1.Nodes.Item(i).IsExpanded Then
                For j = 0 To TreeView1.Nodes.Item(i).Nodes.Count - 1
                    If TreeView1.Nodes.Item(i).Nodes.Item(j).Tag = targetid Then
                        TreeView1.SelectedNode = TreeView1.Nodes.Item(i).Nodes.Item(j)
                    End If
                Next
            End If
        Next

    End Sub

    Private Sub TreeView1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TreeView1.MouseUp

    End Sub

    ''' <summary>
    ''' Starts the add-variation flow for the selected game. The flag is read later by
    ''' TreeView1_AfterLabelEdit.
    ''' </summary>
    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click

        'add variation
        'this will create a variantion of the selected Game

        hidden_new_game.Text = "yes_var"

        ' This is the same placeholder insert as for a new game, except that Variation receives
        ' the selected node's Tag, which links the new row to its parent game's ID.
        InsertDB5(targetmdb, "Type", "Manufacturer", "Variation", _
        "ReleaseYear", "Rarity", "games", False, "1", "1", TreeView1.SelectedNode.Tag, "1", "1")

        ' The "Untitled" child is added under the root node at the selected node's index. Its
        ' position as the last child is what the cleanup in TreeView1_AfterLabelEdit relies on.
        TreeView1.Nodes.Item(TreeView1.SelectedNode.Index()).Nodes.Add("Untitled")
        TreeView1.LabelEdit = True
        ' The parent is expanded so the new child is visible when its editor opens.
        TreeView1.Nodes.Item(TreeView1.SelectedNode.Index()).Expand()
        TreeView1.Nodes.Item(TreeView1.SelectedNode.Index()).Nodes.Item(TreeView1.Nodes.Item(TreeView1.SelectedNode.Index()).Nodes.Count - 1).BeginEdit()

    End Sub

    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles TreeView1.MouseDown


        'just activated on right-klick
        If e.Button = MouseButtons.Right Then

            Dim nodectr As System.Windows.Forms.TreeNode
            Dim varcheck As Object

            nodectr = TreeView1.GetNodeAt(e.X, e.Y)

            If Not nodectr Is Nothing Then

                TreeView1.SelectedNode = nodectr

                varcheck = GetValue(targetmdb, "variation", "ID", TreeView1.SelectedNode.Tag, "games_total", False)

                ' A non-zero variation value in games_total means the node is itself a variation,
                ' so adding a variation to it is disabled. A value of 0 enables it.
                If varcheck <> 0 Then
                    MenuItem19.Enabled = False
                Else
                    MenuItem19.Enabled = True
                End If

            End If

        End If

    End Sub

    Private Sub BoxImage1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles BoxImage1.MouseDown

        Dim back_value As String
        Dim front_value As String

        'just activated on right-klick
        If e.Button = MouseButtons.Right Then

            back_value = GetValue(targetmdb, "BackCover", "ID", TreeView1.SelectedNode.Tag, "games_total", False)
            front_value = GetValue(targetmdb, "frontCover", "ID", TreeView1.SelectedNode.Tag, "games_total", False)

            ' Nothing, DBNull and an empty string all count as having no cover.
            If back_value Is Nothing Or back_value Is DBNull.Value Or back_value = "" Then
                MenuItem20.Text = "Add BackCover"
            Else
                MenuItem20.Text = "Change BackCover"
            End If

            If front_value Is Nothing Or front_value Is DBNull.Value Or front_value = "" Then
                MenuItem2.Text = "Add FrontCover"
            Else
                MenuItem2.Text = "Change FrontCover"
            End If


        End If

    End Sub

    Private Sub MenuItem20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem20.Click

        With OpenFileDialog1

            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .RestoreDirectory = False
            .Title = "Select a box scan"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the file name of the chosen scan is stored, so the folder it was picked
                ' from is not kept.
                UpdateDB(targetmdb, "backcover", _
                System.IO.Path.GetFileName(.FileName), "games_total", False, "ID", TreeView1.SelectedNode.Tag)
            End If

            ' feeddata is called whether or not a file was chosen, with the selected game's Tag.
            feeddata(0, TreeView1.SelectedNode.Tag, 0)

        End With

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Process.Start("www.videopac.org/forums")

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start("www.videopac.org/forums")

    End Sub

    ''' <summary>
    ''' These click handlers pass a web address to OpenWithDesktop rather than opening it
    ''' themselves.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        OpenWithDesktop("www.videopac.org")

    End Sub


    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        OpenWithDesktop("www.console-archive.example/base")
    End Sub

    Private Sub RunDirectButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunDirectButton.Click

        With OpenFileDialog2

            .Filter = "bin-files (*.bin)|*.bin"
            .FilterIndex = 1
            .InitialDirectory = O2EM_Path.Text & "\ROMS"
            .RestoreDirectory = False
            .Title = "Select a binary"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Starts whichever .bin file is picked from the ROMS folder under O2EM_Path.
                ' Nothing is written to the database.
                startgame(.FileName, False)
            End If

        End With

    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        OpenWithDesktop("www.console-archive.example")
    End Sub

    Private Sub CopyDesButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyDesButton.Click

        ' The inner GetValue reads this entry's Variation value, which is its parent's ID, and the
        ' outer one reads the parent's Description. For example, entry 42 with Variation 7
        ' receives game 7's description, which is then saved to entry 42's row.
        DescriptionBox.Text = _
        (GetValue(targetmdb, "Description", "ID", _
        GetValue(targetmdb, "Variation", "ID", TreeView1.SelectedNode.Tag, "games_total", False), _
        "games_total", False))

        UpdateDB(targetmdb, "Description", DescriptionBox.Text, _
            "games_total", False, "ID", TreeView1.SelectedNode.Tag)

    End Sub

    Private Sub CopyCollButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCollButton.Click

        ' The same two-step lookup as CopyDesButton_Click, applied to the Collecting text.
        collbox.Text = _
        (GetValue(targetmdb, "Collecting", "ID", _
        GetValue(targetmdb, "Variation", "ID", TreeView1.SelectedNode.Tag, "games_total", False), _
        "games_total", False))

        UpdateDB(targetmdb, "Collecting", collbox.Text, _
            "games_total", False, "ID", TreeView1.SelectedNode.Tag)

    End Sub

    Private Sub CollapseAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollapseAllButton.Click

        TreeView1.CollapseAll()
        TreeView1.Focus()

    End Sub

    Private Sub ExpandAllButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandAllButton.Click

        TreeView1.ExpandAll()
        TreeView1.Focus()

    End Sub

    Private Sub BoxImage1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoxImage1.DoubleClick


        ' Hands the selected game's ID and the value 1 to OpenImageInApp.
        OpenImageInApp(TreeView1.SelectedNode.Tag, 1)


    End Sub


    Private Sub ManualLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualLabel.Click

        ' A single click on an editable label calls clearcombos. A double click opens that label's
        ' editor.
        clearcombos()

    End Sub

    Private Sub ManualLabel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManualLabel.DoubleClick
        'the manual-field just stores the filename
        'the field is just visible in expert-mode, though
        'the path is resolved during runtime to OPTIONS(4)

        With OpenFileDialog1

            .Filter = "pdf-files (*.pdf)|*.pdf"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .RestoreDirectory = False
            .Title = "Select a manual"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Both the label and the manual column get only the file name, without its folder.
                ManualLabel.Text = _
                System.IO.Path.GetFileName(.FileName)
                UpdateDB(targetmdb, "manual", System.IO.Path.GetFileName(.FileName), "games_total", False, "ID", TreeView1.SelectedNode.Tag)
            End If

        End With

    End Sub

    Private Sub ScoreAdressLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScoreAdressLabel.Click

        clearcombos()

    End Sub

    Private Sub ScoreAdressLabel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScoreAdressLabel.DoubleClick

        ' Hides the label and shows the score-address box. The box's KeyPress handler below swaps
        ' them back.
        ScoreAdressLabel.Visible = False
        ScoreAdrBox.Visible = True
        ScoreAdrBox.Focus()

    End Sub

    Private Sub ScoreTypeLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScoreTypeLabel.Click
        clearcombos()

    End Sub

    Private Sub ScoreTypeLabel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScoreTypeLabel.DoubleClick

        ScoreTypeLabel.Visible = False
        ScoreTypeBox.Visible = True
        ScoreTypeBox.Focus()

    End Sub

    Private Sub ScoreAdrBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScoreAdrBox.KeyPress

        'filtering the esc or enter-keypress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            ScoreAdrBox.Visible = False
            ScoreAdressLabel.Text = ScoreAdrBox.Text
            UpdateDB(targetmdb, "ScoreAdr", ScoreAdrBox.Text, "games_total", False, "ID", TreeView1.SelectedNode.Tag)
            ScoreAdressLabel.Visible = True
            TreeView1.Focus()
        ElseIf Asc(e.KeyChar) = 27 Then 'esc
            ScoreAdrBox.Visible = False
            ScoreAdressLabel.Visible = True
            TreeView1.Focus()
        End If

    End Sub

    Private Sub ScoreTypeBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ScoreTypeBox.KeyPress

        ' Works like the score-address box, but saves to the Scoretype column.
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            ScoreTypeBox.Visible = False
            ScoreTypeLabel.Text = ScoreTypeBox.Text
            UpdateDB(targetmdb, "Scoretype", ScoreTypeBox.Text, "games_total", False, "ID", TreeView1.SelectedNode.Tag)
            ScoreTypeLabel.Visible = True
            TreeView1.Focus()
        ElseIf Asc(e.KeyChar) = 27 Then 'esc
            ScoreTypeBox.Visible = False
            ScoreTypeLabel.Visible = True
            TreeView1.Focus()
        End If

    End Sub

    Private Sub Label19_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label19.DoubleClick

        ' Unlocks the collecting text and shows SaveColl. Nothing is written to the database here.
        collbox.ReadOnly = False
        SaveColl.Visible = True

    End Sub

    Private Sub Label6_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label6.DoubleClick

        DescriptionBox.ReadOnly = False
        SaveDes.Visible = True

    End Sub

    ''' <summary>
    ''' Unlike the manual and cover fields, the binary column stores the full path. A CRC32 of the
    ''' file is then computed and stored as well.
    ''' </summary>
    Private Sub Label13_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label13.DoubleClick

        With OpenFileDialog2

            .Filter = "bin-files (*.bin)|*.bin"
            .FilterIndex = 1
            .InitialDirectory = O2EM_Path.Text & "\ROMS"
            .RestoreDirectory = False
            .Title = "Select a binary"


            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                binarylabel.Text = _
              System.IO.Path.GetFileName(.FileName)

                UpdateDB(targetmdb, "[binary]", .FileName, "games_total", False, "ID", TreeView1.SelectedNode.Tag)

                'Get a CRC32 object.
                Dim CRCProvider As CRC32 = New CRC32()
                Dim crc32 As Integer

                ' Open a file stream with which to test.
                Dim StreamIN As System.IO.FileStream = New _
                System.IO.FileStream(.FileName, IO.FileMode.Open, IO.FileAccess.Read)
                ' Compute the hash value from the stream.
                crc32 = System.BitConverter.ToInt32(CRCProvider.ComputeHash(StreamIN), 0)

                ' Close the streams.
                StreamIN.Close()

                ' "{0:X8}" writes the Integer as eight hex digits in two's complement. For
                ' example, -1 becomes FFFFFFFF. The same string is stored and shown.
                UpdateDB(targetmdb, "[crc]", String.Format("{0:X8}", crc32), "games_total", False, "ID", TreeView1.SelectedNode.Tag)
                CRC_Label.Text = String.Format("{0:X8}", crc32)

            End If

        End With

    End Sub


    Private Sub Label38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label38.Click

        clearcombos()

    End Sub
    ''' <summary>
    ''' Does the same as ManualLabel_DoubleClick and also shows the chosen name in ManualLabel.
    ''' </summary>
    Private Sub Label38_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label38.DoubleClick
        'the manual-field just stores the filename
        'the field is just visible in expert-mode, though
        'the path is resolved during runtime to OPTIONS(4)

        With OpenFileDialog1

            .Filter = "pdf-files (*.pdf)|*.pdf"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .RestoreDirectory = False
            .Title = "Select a manual"

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ManualLabel.Text = _
                System.IO.Path.GetFileName(.FileName)
                UpdateDB(targetmdb, "manual", System.IO.Path.GetFileName(.FileName), "games_total", False, "ID", TreeView1.SelectedNode.Tag)
            End If

        End With

    End Sub


    Private Sub Label10_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.DoubleClick

        ' This and the following double-click handlers only swap a display label for its editor
        ' and focus it. Nothing is written to the database in them.
        RarityLabel.Visible = False
        RarityCombo.Visible = True
        RarityCombo.Focus()

    End Sub

    Private Sub Label3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.DoubleClick

        HScoreLabel.Visible = False
        HScoreBox.Visible = True
        HScoreBox.Focus()

    End Sub

    Private Sub Label12_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label12.DoubleClick

        ManuLabel.Visible = False
        ManuCombo.Visible = True
        ManuCombo.Focus()

    End Sub

    Private Sub Label11_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label11.DoubleClick

        ReleaseLabel.Visible = False
        ReleaseCombo.Visible = True
        ReleaseCombo.Focus()

    End Sub

    Private Sub Label14_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label14.DoubleClick

        UKLabel.Visible = False
        UKBox.Visible = True
        UKBox.Focus()

    End Sub

    Private Sub Label15_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label15.DoubleClick

        LastEbayLabel.Visible = False
        LastEbayBox.Visible = True
        LastEbayBox.Focus()

    End Sub

    Private Sub Label16_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label16.DoubleClick

        instrlabel.Visible = False
        instrbox.Visible = True
        instrbox.Focus()

    End Sub

    Private Sub Label17_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label17.DoubleClick

        barcodelabel.Visible = False
        barcodebox.Visible = True
        barcodebox.Focus()

    End Sub

    Private Sub Label18_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label18.DoubleClick

        isinlabel.Visible = False
        isinbox.Visible = True
        isinbox.Focus()

    End Sub

    Private Sub Label40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label40.Click

        clearcombos()

    End Sub

    Private Sub Label40_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label40.DoubleClick

        ' Label40 and Label39 open the same score editors as ScoreAdressLabel and ScoreTypeLabel
        ' do.
        ScoreAdressLabel.Visible = False
        ScoreAdrBox.Visible = True
        ScoreAdrBox.Focus()

    End Sub

    Private Sub Label39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label39.Click

        clearcombos()

    End Sub

    Private Sub Label39_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label39.DoubleClick

        ScoreTypeLabel.Visible = False
        ScoreTypeBox.Visible = True
        ScoreTypeBox.Focus()

    End Sub


    Private Sub TreeView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TreeView1.Click

    End Sub

    ''' <summary>
    ''' These link and picture clicks also open their addresses through OpenWithDesktop.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        OpenWithDesktop("www.videopac.org")
    End Sub

    Private Sub PictureBox3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        OpenWithDesktop("http://o2em.sourceforge.net")
    End Sub

    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        OpenWithDesktop("http://o2em.sourceforge.net")
    End Sub
End Class
