' Handles the menu picks that attach, replace or delete cartridge scans, screenshots and extra
' pictures for the game selected in TreeView1, and it runs the favorites edit mode. Each picture
' handler opens OpenFileDialog1 in Media_Path. It writes only the bare file name through
' DataAccess into the database at General.targetmdb, keyed by the selected node's Tag, and then
' calls feeddata with a section number (1 cartridge, 3 screenshots, 4 extra pictures) and a
' zero-based page index. EditFavButton toggles checkboxes on the tree. Saving re-runs the parent
' and variation queries so that each result row lines up with a tree node, and it writes that
' node's check state to the Fav column.
Imports System.IO
Imports System.Data
Imports System.Data.SqlTypes
Imports System.Data.OleDb
Imports System.Windows.Forms

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the cartridge scan of the selected game by updating the cartridge column of its
    ''' games_total row, matched on ID.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        With OpenFileDialog1
            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select a cartridge scan"

            If .ShowDialog() = DialogResult.OK Then
                ' Only the bare file name is stored: "C:\scans\pac.jpg" gives "pac.jpg".
                DataAccess.UpdateDB(General.targetmdb, "cartridge", System.IO.Path.GetFileName(OpenFileDialog1.FileName), "games_total", False, "ID", TreeView1.SelectedNode.Tag)
            End If
            ' Runs whether or not the dialog was confirmed, so the cartridge section is redrawn
            ' from the database at page 0 either way.
            Call feeddata(1, TreeView1.SelectedNode.Tag, 0)
        End With
    End Sub

    ''' <summary>
    ''' Sets the file of the first visible screenshot slot: it inserts a new Screenshots row when
    ''' the slot is empty, otherwise it changes the existing row.
    ''' </summary>
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click

        '   store the  screenshot number here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        ' The page text is converted to a number implicitly; the label is one-based, so page 2
        ' gives LValue 1, while page 0 (nothing to show) stays 0 instead of becoming -1.
        If S_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = S_Current_Page.Text - 1
        End If


        With OpenFileDialog1
            .Filter = "gif (*.gif)|*.gif|jpeg (*.jpg)|*.jpg|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select a screenshot"

            If .ShowDialog() = DialogResult.OK Then
                ' The placeholder name in the label means this slot has no database row yet, so an
                ' update would have nothing to match and an insert is needed.
                If S1Label.Text = "no_screen.jpg" Then
                    DataAccess.InsertDB(General.targetmdb, "GID", "Screenshot", "Screenshots", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                Else
                    ' The slot's current file name from S1Label is passed with the GID, so the row
                    ' shown in this slot is the one targeted.
                    DataAccess.UpdateDB2(General.targetmdb, "screenshot", System.IO.Path.GetFileName(OpenFileDialog1.FileName), "screenshots", False, "GID", TreeView1.SelectedNode.Tag, "Screenshot", S1Label.Text)
                End If

            End If

            '   go to item , being screenshot the number 3 
            Call feeddata(3, TreeView1.SelectedNode.Tag, LValue)
        End With
    End Sub

    ''' <summary>
    ''' Same as the first-slot handler, but for the second screenshot slot, whose file name is held
    ''' in S2Label.
    ''' </summary>
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click

        '   store the  screenshot number here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        If S_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = S_Current_Page.Text - 1
        End If

        With OpenFileDialog1
            .Filter = "gif (*.gif)|*.gif|jpeg (*.jpg)|*.jpg|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select a screenshot"

            If .ShowDialog() = DialogResult.OK Then
                If S2Label.Text = "no_screen.jpg" Then
                    DataAccess.InsertDB(General.targetmdb, "GID", "Screenshot", "Screenshots", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                Else
                    DataAccess.UpdateDB2(General.targetmdb, "screenshot", System.IO.Path.GetFileName(OpenFileDialog1.FileName), "screenshots", False, "GID", TreeView1.SelectedNode.Tag, "Screenshot", S2Label.Text)
                End If

            End If
            '   go to item , being screenshot the number 3 
            Call feeddata(3, TreeView1.SelectedNode.Tag, LValue)
        End With
    End Sub

    ''' <summary>
    ''' Sets the file of the first extra-picture slot: it inserts an Extra_Pics row when E1Label
    ''' shows the placeholder, otherwise it updates the row with that file name.
    ''' </summary>
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        '   store the  extrapics  here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        ' The extra-picture page uses its own counter, E_Current_Page, with the same one-based to
        ' zero-based conversion.
        If E_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = E_Current_Page.Text - 1
        End If


        With OpenFileDialog1
            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select an extrapic"

            If .ShowDialog() = DialogResult.OK Then
                ' The extra-picture placeholder has its own name, distinct from the screenshot
                ' one.
                If E1Label.Text = "no_extra.jpg" Then
                    DataAccess.InsertDB(General.targetmdb, "GID", "ExtraPic", "Extra_Pics", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                Else
                    DataAccess.UpdateDB2(General.targetmdb, "extrapic", System.IO.Path.GetFileName(OpenFileDialog1.FileName), "extra_pics", False, "GID", TreeView1.SelectedNode.Tag, "ExtraPic", E1Label.Text)
                End If

            End If

            ' Redraws section 4 on the page the user was viewing, so the changed picture is shown
            ' in place.
            Call feeddata(4, TreeView1.SelectedNode.Tag, LValue)
        End With
    End Sub

    ''' <summary>
    ''' Same as the first extra-picture handler, but for the second slot, which is read from
    ''' E2Label.
    ''' </summary>
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        '   store the  extrapics  here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        If E_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = E_Current_Page.Text - 1
        End If


        With OpenFileDialog1
            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select an extrapic"

            If .ShowDialog() = DialogResult.OK Then
                If E2Label.Text = "no_extra.jpg" Then
                    DataAccess.InsertDB(General.targetmdb, "GID", "ExtraPic", "Extra_Pics", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))
                Else
                    DataAccess.UpdateDB2(General.targetmdb, "extrapic", System.IO.Path.GetFileName(OpenFileDialog1.FileName), "extra_pics", False, "GID", TreeView1.SelectedNode.Tag, "ExtraPic", E2Label.Text)
                End If
            End If

            Call feeddata(4, TreeView1.SelectedNode.Tag, LValue)
        End With
    End Sub

    ''' <summary>
    ''' Lets the user choose the screenshot folder; Screenshot_Path changes only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim answer As Object


        FolderBrowserDialog1.Description = "Select your screenshot directory"

        answer = FolderBrowserDialog1.ShowDialog()
        If answer = DialogResult.OK Then
            Screenshot_Path.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Deletes the Screenshots row whose GID is the selected game and whose file name is the one
    ''' shown in the first slot, then redraws the same page.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click

        '   store the  screenshot number here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        If S_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = S_Current_Page.Text - 1
        End If

        Call DataAccess.DelDB2(General.targetmdb, "Screenshots", True, "GID", TreeView1.SelectedNode.Tag, "Screenshot", S1Label.Text)
        Call feeddata(3, TreeView1.SelectedNode.Tag, LValue)

    End Sub

    ''' <summary>
    ''' Adds a screenshot without looking at the slot labels, so it inserts a new row every time the
    ''' dialog is confirmed.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click

        '   store the  screenshot number here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        If S_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = S_Current_Page.Text - 1
        End If

        With OpenFileDialog1
            .Filter = "gif (*.gif)|*.gif|jpeg (*.jpg)|*.jpg|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select a screenshot"

            If .ShowDialog() = DialogResult.OK Then
                DataAccess.InsertDB(General.targetmdb, "GID", "Screenshot", "Screenshots", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))

            End If
            '   go to item , being screenshot the number 3 
            Call feeddata(3, TreeView1.SelectedNode.Tag, LValue)
        End With

    End Sub

    ''' <summary>
    ''' Another add-screenshot entry, identical to the one above.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        '   store the  screenshot number here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        If S_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = S_Current_Page.Text - 1
        End If

        With OpenFileDialog1
            .Filter = "gif (*.gif)|*.gif|jpeg (*.jpg)|*.jpg|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select a screenshot"

            If .ShowDialog() = DialogResult.OK Then
                DataAccess.InsertDB(General.targetmdb, "GID", "Screenshot", "Screenshots", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))

            End If

            '   go to item , being screenshot the number 3 
            Call feeddata(3, TreeView1.SelectedNode.Tag, LValue)
        End With

    End Sub

    ''' <summary>
    ''' Deletes the screenshot shown in the second slot, matched on GID and the file name in
    ''' S2Label.
    ''' </summary>
    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click

        '   store the  screenshot number here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        If S_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = S_Current_Page.Text - 1
        End If

        Call DataAccess.DelDB2(General.targetmdb, "Screenshots", True, "GID", TreeView1.SelectedNode.Tag, "Screenshot", S2Label.Text)
        Call feeddata(3, TreeView1.SelectedNode.Tag, LValue)


    End Sub

    ''' <summary>
    ''' Adds an extra picture as a new Extra_Pics row, whatever the slots currently show.
    ''' </summary>
    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        '   store the  extrapics  here  
        '   0 based for querybuilder according to the dataset , 1 based for display 
        Dim LValue As Long
        If E_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = E_Current_Page.Text - 1
        End If


        With OpenFileDialog1
            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select an extrapic"

            If .ShowDialog() = DialogResult.OK Then
                DataAccess.InsertDB(General.targetmdb, "GID", "ExtraPic", "Extra_Pics", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))

            End If

            Call feeddata(4, TreeView1.SelectedNode.Tag, LValue)
        End With

    End Sub

    ''' <summary>
    ''' Deletes the extra picture shown in the first slot, matched on GID and the file name in
    ''' E1Label, then redraws the same extra-picture page.
    ''' </summary>
    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click

        Dim LValue As Long
        If E_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = E_Current_Page.Text - 1
        End If


        Call DataAccess.DelDB2(General.targetmdb, "Extra_Pics", True, "GID", TreeView1.SelectedNode.Tag, "ExtraPic", E1Label.Text)
        Call feeddata(4, TreeView1.SelectedNode.Tag, LValue)

    End Sub

    ''' <summary>
    ''' Another add-extra-picture entry, identical to the one above.
    ''' </summary>
    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Dim LValue As Long
        If E_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = E_Current_Page.Text - 1
        End If


        With OpenFileDialog1
            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select an extrapic"

            If .ShowDialog() = DialogResult.OK Then
                DataAccess.InsertDB(General.targetmdb, "GID", "ExtraPic", "Extra_Pics", True, TreeView1.SelectedNode.Tag, System.IO.Path.GetFileName(OpenFileDialog1.FileName))

            End If

            Call feeddata(4, TreeView1.SelectedNode.Tag, LValue)
        End With
    End Sub

    ''' <summary>
    ''' Deletes the extra picture shown in the second slot, matched on GID and the file name in
    ''' E2Label.
    ''' </summary>
    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Dim LValue As Long
        If E_Current_Page.Text = 0 Then
            LValue = 0
        Else
            LValue = E_Current_Page.Text - 1
        End If


        Call DataAccess.DelDB2(General.targetmdb, "Extra_Pics", True, "GID", TreeView1.SelectedNode.Tag, "ExtraPic", E2Label.Text)
        Call feeddata(4, TreeView1.SelectedNode.Tag, LValue)
    End Sub

    ''' <summary>
    ''' Rebuilds the tree for the newly chosen sort column, then returns focus to it for keyboard
    ''' navigation.
    ''' </summary>
    Private Sub SortCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortCombo.SelectedIndexChanged
        FillTreeView(SortCombo.SelectedItem, False)
        TreeView1.Focus()
    End Sub

    Private Sub ShotFileType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShotFileType.SelectedIndexChanged
        TreeView1.Focus()
    End Sub

    Private Sub G7000_SPEED_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles G7000_SPEED.Scroll
        ' The label mirrors the slider value as a percentage; for example, 75 shows "75 %".
        SpeedLabel.Text = G7000_SPEED.Value & " %"
    End Sub

    Private Sub G7000_Volume_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles G7000_Volume.Scroll
        MusicLabel.Text = G7000_Volume.Value & " %"
    End Sub

    Private Sub G7000_VVolume_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles G7000_VVolume.Scroll
        VoiceLabel.Text = G7000_VVolume.Value & " %"
    End Sub

    Private Sub G7000_WSize_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles G7000_WSize.Scroll
        ' The window-size slider is shown as a step out of 4, not as a percentage.
        SizeLabel.Text = G7000_WSize.Value & " / 4"
    End Sub

    Private Sub GroupBox6_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox6.Enter

    End Sub

    ''' <summary>
    ''' The button's caption is the only record of whether edit mode is on; clicking while it reads
    ''' "Save Favorites" saves the checks and leaves edit mode.
    ''' </summary>
    Private Sub EditFavButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFavButton.Click
        If EditFavButton.Text = "Save Favorites" Then
            ' This must run before FillTreeView below, because it reads the check state from the
            ' current nodes, and a rebuild would replace them.
            savefavorites(SortCombo.SelectedItem)

            TreeView1.CheckBoxes = False
            EditFavButton.Text = "Edit Favorites"
            fav_radio.Enabled = True
            fav_radio.Checked = True
        Else
            ' Edit mode rebuilds the tree under the all-games option, and the favorites option is
            ' locked until the user saves.
            all_games_radio.Checked = True
            fav_radio.Enabled = False

            TreeView1.CheckBoxes = True
            EditFavButton.Text = "Save Favorites"
        End If
        ' Both branches rebuild the tree so it reflects the new checkbox state and the chosen
        ' filter.
        FillTreeView(SortCombo.SelectedItem, False)
    End Sub
    ''' <summary>
    ''' Writes each game's Fav flag from TreeView1 check states. It assumes that parent node k
    ''' matches row k of the parent query below, and that child node j of a parent matches the j-th
    ''' variation row of that parent in the variation query's order.
    ''' </summary>
    Private Sub savefavorites(ByVal orderby As String)

        Dim mysqlconn, orderby2, SortItem As String
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim myds As DataSet
        Dim dr As System.Data.DataRow
        ' Keyed by parent game ID.
        Dim ParentNodes As New System.Collections.Generic.Dictionary(Of Long, Integer)
        Dim conn As OleDb.OleDbConnection
        ' A starting value that no Variation in the data is expected to equal, so the first
        ' variation row counts as the start of a new parent group.
        Dim variation As Long = 999999999
        Dim count As Integer = 0
        Dim VarCounter As Integer = 0


        ' Build direction for the SQL statement
        If (SortCombo2.SelectedItem = "Descending") Then

            orderby2 = "DESC"
        Else

            orderby2 = "ASC"
        End If


        ' Picks the secondary sort column to break ties: Title order is broken by Manufacturer,
        ' while Manufacturer and Year order are broken by Title.
        Select Case orderby

            Case "Title"
                SortItem = "Manufacturer"
            Case "Manufacturer"
                SortItem = "Title"
            Case "Year"
                SortItem = "Title"
        End Select

        ' Connects to the Access database through the Jet OLE DB provider; the adapters below
        ' share this connection.
        mysqlconn = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & General.targetmdb
        conn = New OleDb.OleDbConnection

        conn.ConnectionString = mysqlconn

        '   Let's first parse the parent DB only 
        da = New OleDbDataAdapter("Select * from games_Total where variation = 0 AND [LangID] = " & CLng(LangCombo.SelectedValue) & " ORDER BY " & orderby & " " & orderby2 & " , " & "[" & SortItem & "] " & orderby2, conn)

        myds = New DataSet
        da.Fill(myds, "games_total")
        For Each dr In myds.Tables("games_total").Rows

            ' Remembers which top-level node index holds each parent ID, so variation rows can
            ' find their parent node later.
            ParentNodes(dr.Item("ID")) = count
            DataAccess.UpdateDBBoolean(General.targetmdb, "Fav", TreeView1.Nodes(count).Checked, "games_total", False, "ID", dr.Item("ID"))
            count = count + 1

        Next dr

        '   And then you can start looping the variations table only 
        da = New OleDbDataAdapter("Select * from games_Total where variation <> 0 AND [LangID] = " & CLng(LangCombo.SelectedValue) & " ORDER BY [Variation], [Manufacturer] " & orderby2, conn)

        myds = New DataSet
        da.Fill(myds, "games_total")
        For Each dr In myds.Tables("games_total").Rows
            ' A row with the same Variation as the previous row is the next child of the same
            ' parent; a changed value starts counting again at child 0.
            If variation = dr.Item("Variation") Then
                '   so we need to increment the variation counter 
                VarCounter = VarCounter + 1
            Else
                '   so we need to skip to another node , after realignment of the counters 
                VarCounter = 0
            End If
            ' For example, a parent with ID 12 sitting at node 5 gives ParentNodes(12) = 5, and its
            ' second variation row reads Nodes(5).Nodes(1).
            DataAccess.UpdateDBBoolean(General.targetmdb, "Fav", TreeView1.Nodes(ParentNodes(dr.Item("Variation"))).Nodes(VarCounter).Checked, "games_total", False, "ID", dr.Item("ID"))
            ' Stores this row's parent so the next row can tell whether it belongs to the same
            ' group.
            variation = dr.Item("Variation")
        Next dr

        da = Nothing
        myds = Nothing
        ' Fill opens and closes a connection that starts closed, so this Close only confirms that
        ' the connection is shut.
        conn.Close()
    End Sub

    ''' <summary>
    ''' Choosing all games re-enables the menu items and the favorites edit button, then rebuilds
    ''' the tree.
    ''' </summary>
    Private Sub all_games_radio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles all_games_radio.Click
        MenuItem16.Enabled = True
        MenuItem19.Enabled = True
        EditFavButton.Enabled = True
        FillTreeView(SortCombo.SelectedItem, False)
        TreeView1.Focus()
    End Sub

End Class
