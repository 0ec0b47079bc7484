' Lets the user edit the detail fields of the game selected in TreeView1, saving each change to
' the games_total row whose ID is that node's Tag. Most fields work the same way: double-clicking
' a label hides it and shows an editor, Enter saves through UpdateDB and brings the label back,
' and Escape brings the label back without saving. The combo editors reload their stored value on
' Escape, while the plain text boxes are only hidden. clearcombos returns every editor to display
' mode at once. Every handler reads TreeView1.SelectedNode.Tag, so a tree node must be selected
' when any of them runs.
Imports System.Data.OleDb
Imports System.IO
Imports TheVideopacBase.fenratia.Security.Cryptography
Imports Microsoft.Win32
Imports VB = Microsoft.VisualBasic

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enter saves the combo's SelectedValue into the Type column and then calls feeddata(6, id, 0)
    ''' with the same ID. Unlike the text-box editors, this handler does not copy anything into the
    ''' label itself.
    ''' </summary>
    Private Sub BoxTypeCombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BoxTypeCombo.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            ' Marks the key as handled so the combo does not also process the Enter itself.
            e.Handled = True
            UpdateDB(targetmdb, "Type", CStr(BoxTypeCombo.SelectedValue), "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            Call feeddata(6, CLng(TreeView1.SelectedNode.Tag), 0)
            BoxTypeLabel.Visible = True
            BoxTypeCombo.Visible = False
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            ' Escape reloads the stored Type value, so an abandoned selection does not show when
            ' the combo is next opened.
            BoxTypeCombo.SelectedValue = GetValue(targetmdb, "type", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
            BoxTypeLabel.Visible = True
            BoxTypeCombo.Visible = False
            TreeView1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The label and its combo are toggled as a pair, so only one of them is visible at a time.
    ''' </summary>
    Private Sub BoxTypeLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles BoxTypeLabel.DoubleClick
        BoxTypeLabel.Visible = False
        BoxTypeCombo.Visible = True
        BoxTypeCombo.Focus()
    End Sub
    ''' <summary>
    ''' Opens the rarity combo in the same way as the box-type editor.
    ''' </summary>
    Private Sub RarityLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RarityLabel.DoubleClick
        RarityLabel.Visible = False
        RarityCombo.Visible = True
        RarityCombo.Focus()

    End Sub

    ''' <summary>
    ''' Uses the same save and cancel pattern as BoxTypeCombo_KeyPress, applied to the r_id column.
    ''' </summary>
    Private Sub RarityCombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles RarityCombo.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            UpdateDB(targetmdb, "r_id", CStr(RarityCombo.SelectedValue), "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            Call feeddata(6, CLng(TreeView1.SelectedNode.Tag), 0)
            RarityLabel.Visible = True
            RarityCombo.Visible = False
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            RarityCombo.SelectedValue = GetValue(targetmdb, "r_id", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
            RarityLabel.Visible = True
            RarityCombo.Visible = False
            TreeView1.Focus()
        End If
    End Sub

    Private Sub ReleaseLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReleaseLabel.DoubleClick
        ReleaseLabel.Visible = False
        ReleaseCombo.Visible = True
        ReleaseCombo.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same save and cancel pattern, applied to the releaseyear column.
    ''' </summary>
    Private Sub ReleaseCombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ReleaseCombo.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            UpdateDB(targetmdb, "releaseyear", CStr(ReleaseCombo.SelectedValue), "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            Call feeddata(6, CLng(TreeView1.SelectedNode.Tag), 0)
            ReleaseLabel.Visible = True
            ReleaseCombo.Visible = False
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            ReleaseCombo.SelectedValue = GetValue(targetmdb, "releaseyear", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
            ReleaseLabel.Visible = True
            ReleaseCombo.Visible = False
            TreeView1.Focus()
        End If
    End Sub

    Private Sub ManuLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ManuLabel.DoubleClick
        ManuLabel.Visible = False
        ManuCombo.Visible = True
        ManuCombo.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same save and cancel pattern, applied to the m_id column.
    ''' </summary>
    Private Sub ManuCombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ManuCombo.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            UpdateDB(targetmdb, "m_id", CStr(ManuCombo.SelectedValue), "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            Call feeddata(6, CLng(TreeView1.SelectedNode.Tag), 0)
            ManuLabel.Visible = True
            ManuCombo.Visible = False
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            ManuCombo.SelectedValue = GetValue(targetmdb, "m_id", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
            ManuLabel.Visible = True
            ManuCombo.Visible = False
            TreeView1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cancels every open edit. The single-line text boxes are only hidden, so their labels keep
    ''' the last saved text and the boxes keep whatever was typed. The four combos and the
    ''' collecting and description boxes are reloaded from the database, which throws away unsaved
    ''' choices and text.
    ''' </summary>
    Private Sub clearcombos()
        HScoreBox.Visible = False
        HScoreLabel.Visible = True
        UKBox.Visible = False
        UKLabel.Visible = True
        LastEbayLabel.Visible = True
        LastEbayBox.Visible = False
        instrbox.Visible = False
        instrlabel.Visible = True
        barcodelabel.Visible = True
        barcodebox.Visible = False
        ' Each combo is reset to its stored column value before it is hidden, so it opens on the
        ' saved value next time.
        BoxTypeCombo.SelectedValue = GetValue(targetmdb, "type", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
        BoxTypeLabel.Visible = True
        BoxTypeCombo.Visible = False
        ManuCombo.SelectedValue = GetValue(targetmdb, "m_id", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
        ManuLabel.Visible = True
        ManuCombo.Visible = False
        ReleaseCombo.SelectedValue = GetValue(targetmdb, "releaseyear", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
        ReleaseLabel.Visible = True
        ReleaseCombo.Visible = False
        RarityCombo.SelectedValue = GetValue(targetmdb, "r_id", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False)
        RarityLabel.Visible = True
        RarityCombo.Visible = False
        ' The two free-text boxes are locked again and refilled. Their Save buttons are hidden
        ' further down, so a stale Save cannot write the reloaded text.
        collbox.ReadOnly = True
        collbox.Text = CStr(GetValue(targetmdb, "collecting", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False))
        DescriptionBox.ReadOnly = True
        DescriptionBox.Text = CStr(GetValue(targetmdb, "description", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False))
        SaveDes.Visible = False
        SaveColl.Visible = False
        isinbox.Visible = False
        isinlabel.Visible = True
        ScoreAdrBox.Visible = False
        ScoreAdressLabel.Visible = True
        ScoreTypeBox.Visible = False
        ScoreTypeLabel.Visible = True
        CRC_Label.Visible = True
        CRCBox.Visible = False
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Clicking the tab page itself cancels any edit that is in progress.
    ''' </summary>
    Private Sub TabPage6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage6.Click
        clearcombos()
    End Sub

    Private Sub UKLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UKLabel.DoubleClick
        UKLabel.Visible = False
        UKBox.Visible = True
        UKBox.Focus()
    End Sub

    ''' <summary>
    ''' On Enter, the label text is set before the database write, and the typed text is stored
    ''' as-is with no checking. On Escape, the typed text stays in the hidden box and will appear
    ''' again when the box is next opened.
    ''' </summary>
    Private Sub UKBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles UKBox.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            UKBox.Visible = False
            UKLabel.Text = UKBox.Text
            UpdateDB(targetmdb, "UK_Guide", UKBox.Text, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            UKLabel.Visible = True
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            UKBox.Visible = False
            UKLabel.Visible = True
            TreeView1.Focus()
        End If
    End Sub

    Private Sub LastEbayLabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LastEbayLabel.DoubleClick
        LastEbayLabel.Visible = False
        LastEbayBox.Visible = True
        LastEbayBox.Focus()
    End Sub

    Private Sub LastEbayBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LastEbayBox.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            LastEbayBox.Visible = False
            LastEbayLabel.Text = LastEbayBox.Text
            ' The column name is bracketed because it contains a space.
            UpdateDB(targetmdb, "[last ebay]", LastEbayBox.Text, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            LastEbayLabel.Visible = True
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            LastEbayBox.Visible = False
            LastEbayLabel.Visible = True
            TreeView1.Focus()
        End If
    End Sub

    Private Sub instrlabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles instrlabel.DoubleClick
        instrlabel.Visible = False
        instrbox.Visible = True
        instrbox.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same save and cancel pattern as UKBox_KeyPress, applied to the InstrNr column.
    ''' </summary>
    Private Sub instrbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles instrbox.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            instrbox.Visible = False
            instrlabel.Text = instrbox.Text
            UpdateDB(targetmdb, "InstrNr", instrbox.Text, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            instrlabel.Visible = True
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            instrbox.Visible = False
            instrlabel.Visible = True
            TreeView1.Focus()
        End If
    End Sub

    Private Sub barcodelabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles barcodelabel.DoubleClick
        barcodelabel.Visible = False
        barcodebox.Visible = True
        barcodebox.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same save and cancel pattern as UKBox_KeyPress, applied to the barcode column.
    ''' </summary>
    Private Sub barcodebox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles barcodebox.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            barcodebox.Visible = False
            barcodelabel.Text = barcodebox.Text
            UpdateDB(targetmdb, "barcode", barcodebox.Text, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            barcodelabel.Visible = True
            TreeView1.Focus()
        End If
        If Asc(e.KeyChar) = 27 Then 'escape
            barcodebox.Visible = False
            barcodelabel.Visible = True
            TreeView1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Picks a ROM file starting in the ROMS subfolder of the path typed in O2EM_Path. On OK, it
    ''' stores the full path, computes the file's CRC32 and stores that as well. If the dialog is
    ''' cancelled, nothing changes.
    ''' </summary>
    Private Sub binarylabel_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles binarylabel.DoubleClick
        With OpenFileDialog2
            .Filter = "bin-files (*.bin)|*.bin"
            .FilterIndex = 1
            .InitialDirectory = O2EM_Path.Text & "\ROMS"
            .RestoreDirectory = False
            .Title = "Select a binary"
            If .ShowDialog() = DialogResult.OK Then
                ' Shows only the file name, while the full path is stored. For example
                ' "D:\O2EM\ROMS\game.bin" shows as "game.bin".
                binarylabel.Text = System.IO.Path.GetFileName(.FileName)
                UpdateDB(targetmdb, "[binary]", .FileName, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
                ' The CRC is worked out from the chosen file's contents at the moment it is
                ' picked. It is not recomputed later if the file changes.
                Dim crc As New CRC32
                Dim fs As New FileStream(.FileName, FileMode.Open, FileAccess.Read)
                ' The first four bytes of the hash are read as an Integer in the machine's byte
                ' order. The X8 format writes it as eight uppercase hex digits, padded with
                ' leading zeros: 255 becomes "000000FF", and -1 becomes "FFFFFFFF".
                Dim hash As Integer = System.BitConverter.ToInt32(crc.ComputeHash(fs), 0)
                fs.Close()
                ' The same formatted text is written to the [crc] column and shown in CRC_Label,
                ' so the two always match.
                UpdateDB(targetmdb, "[crc]", String.Format("{0:X8}", hash), "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
                CRC_Label.Text = String.Format("{0:X8}", hash)

            End If
        End With
    End Sub

    ''' <summary>
    ''' Double-clicking unlocks the description for typing and shows its Save button. Nothing is
    ''' written until SaveDes is clicked.
    ''' </summary>
    Private Sub DescriptionBox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DescriptionBox.DoubleClick
        DescriptionBox.ReadOnly = False
        SaveDes.Visible = True
    End Sub

    Private Sub SaveDes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveDes.Click
        DescriptionBox.ReadOnly = True
        SaveDes.Visible = False
        ' The whole text is saved as one value, after the box has been locked again.
        UpdateDB(targetmdb, "Description", DescriptionBox.Text, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Escape throws away the edit by reloading the stored description. Enter is not intercepted
    ''' here, so it reaches the box as normal input.
    ''' </summary>
    Private Sub DescriptionBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DescriptionBox.KeyPress
        If Asc(e.KeyChar) = 27 Then 'escape
            e.Handled = True
            SaveDes.Visible = False
            DescriptionBox.ReadOnly = True
            DescriptionBox.Text = CStr(GetValue(targetmdb, "description", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False))
            TreeView1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Saves the collecting text in the same way as SaveDes_Click.
    ''' </summary>
    Private Sub SaveColl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveColl.Click
        collbox.ReadOnly = True
        SaveColl.Visible = False
        UpdateDB(targetmdb, "collecting", collbox.Text, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
        TreeView1.Focus()
    End Sub


    ''' <summary>
    ''' Escape reloads the stored collecting text, in the same way as the description box.
    ''' </summary>
    Private Sub collbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles collbox.KeyPress
        If Asc(e.KeyChar) = 27 Then 'escape
            e.Handled = True
            SaveColl.Visible = False
            collbox.ReadOnly = True
            collbox.Text = CStr(GetValue(targetmdb, "collecting", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False))
            TreeView1.Focus()
        End If
    End Sub

    Private Sub collbox_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles collbox.DoubleClick
        collbox.ReadOnly = False
        SaveColl.Visible = True
    End Sub

    ''' <summary>
    ''' Clicking this label runs clearcombos, which keeps isinbox hidden along with every other
    ''' editor.
    ''' </summary>
    Private Sub isinlabel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles isinlabel.Click
        clearcombos()
    End Sub

    ''' <summary>
    ''' Enter stores the Yes/No choice as a Boolean. The label is then set from the value read back
    ''' from the database, not from the selection, so it shows what was actually stored.
    ''' </summary>
    Private Sub isinbox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles isinbox.KeyPress
        If Asc(e.KeyChar) = 13 Then 'enter
            e.Handled = True
            ' Any selection other than "Yes", including no selection at all, writes False.
            If isinbox.SelectedItem = "Yes" Then
                UpdateDBBoolean(targetmdb, "isincollection", True, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            Else : UpdateDBBoolean(targetmdb, "isincollection", False, "games_total", False, "ID", CStr(TreeView1.SelectedNode.Tag))
            End If
            ' Reads the column back after the write, so the label shows "Yes" only when the stored
            ' value converts to True.
            Dim temp As Boolean = CBool(GetValue(targetmdb, "isincollection", "ID", CStr(TreeView1.SelectedNode.Tag), "games_total", False))
            If temp = True Then
                isinlabel.Text = "Yes"
            Else : isinlabel.Text = "No"
            End If

            isinbox.Visible = False
            isinlabel.Visible = True
            TreeView1.Focus()
        End If
        ' Escape only hides the box. Its selection is not reset and nothing is written.
        If Asc(e.KeyChar) = 27 Then 'escape
            isinbox.Visible = False
            isinlabel.Visible = True
            TreeView1.Focus()
        End If
    End Sub
End Class
