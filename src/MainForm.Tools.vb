' Handlers for the main form's tool buttons and controls, most of them reading or writing the Jet
' database file named by targetmdb. Several handlers copy or match data by game record: they copy
' screenshots from a variation, match ROM files and imported manuals by CRC, and edit a game's CRC
' in place. Others resize and rearrange the form, open media files or web pages for the game
' selected in TreeView1, and reload the tree when the display options change. Nearly every handler
' keys its work on TreeView1.SelectedNode.Tag, so a node must be selected before these handlers
' run.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports System.IO

Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Copies every screenshot row belonging to the GID obtained through GetValue on the selected
    ''' game's Variation column, re-inserting each one under the selected node's Tag, then calls
    ''' feeddata with mode 3 for the same node.
    ''' </summary>
    Private Sub CopyScreenshotsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyScreenshotsButton.Click

        Dim strConnString As String
        Dim cmd As OleDb.OleDbDataAdapter
        Dim DS As DataSet

        strConnString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _
        General.targetmdb

        Dim ole_con As New OleDb.OleDbConnection()
        ole_con.ConnectionString = strConnString

        ' OleDb binds parameters by position, so the "?" placeholder takes the single parameter
        ' added below whatever its name. Fill opens the closed connection itself and closes it
        ' again afterwards.
        cmd = New OleDb.OleDbDataAdapter("Select * from screenshots where GID=?", ole_con)
        cmd.SelectCommand.Parameters.AddWithValue("@GID", GetValue(General.targetmdb, "Variation", "ID", TreeView1.SelectedNode.Tag, "games_total", False))
        DS = New DataSet
        cmd.Fill(DS, "screenshots")

        Dim dr As DataRow

        For Each dr In DS.Tables("screenshots").Rows
            InsertDB(General.targetmdb, "GID", "Screenshot", "Screenshots", True, TreeView1.SelectedNode.Tag, dr("Screenshot"))
        Next

        ole_con.Close()
        DS = Nothing
        cmd = Nothing


        feeddata(3, TreeView1.SelectedNode.Tag, 0)

    End Sub


    ''' <summary>
    ''' Toggles the expert panel: "&gt;&gt;&gt;" widens the form and shows the extra controls,
    ''' "&lt;&lt;&lt;" narrows it. Either way, all the panel controls are hidden first and shown
    ''' again only when widening.
    ''' </summary>
    Private Sub ExpertButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpertButton.Click
        Dim i As Long
        Label42.Visible = False
        GroupBox11.Visible = False
        GroupBox12.Visible = False
        GroupBox13.Visible = False
        GroupBox14.Visible = False
        GroupBox15.Visible = False
        GroupBox16.Visible = False

        If ExpertButton.Text = ">>>" Then
            ' The loop runs 201 times (0 to 200 inclusive), so the form grows by 201 pixels one
            ' pixel at a time, giving a visible slide. The shrink loop below takes back the same
            ' 201 pixels.
            For i = 0 To 200
                Me.Width = Me.Width + 1
            Next i

            Label42.Visible = True
            GroupBox11.Visible = True
            GroupBox13.Visible = True
            GroupBox14.Visible = True
            GroupBox15.Visible = True
            GroupBox16.Visible = True
            ExpertButton.Text = "<<<"

        Else
            For i = 0 To 200
                Me.Width = Me.Width - 1
            Next i
            ExpertButton.Text = ">>>"


        End If
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Lets the user choose a different .tvb database, stores its path in targetmdb and rebuilds
    ''' the tree from it using the current sort selection. Cancelling the dialog changes nothing.
    ''' </summary>
    Private Sub ChangeDBButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChangeDBButton.Click

        With OpenFileDialog3
            .Filter = "tvb-files (*.tvb)|*.tvb"
            .FilterIndex = 1
            .RestoreDirectory = False
            .Title = "Select a Database"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                targetmdb = .FileName
                FillTreeView(SortCombo.SelectedItem, False)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Matches ROM images to games by checksum. Each .bin file in the chosen folder (subfolders are
    ''' not searched) is hashed with CRC32. UpdateDB is then passed the file's full path for the
    ''' [Binary] column, keyed on [CRC]. A nonzero result counts as a match.
    ''' </summary>
    Private Sub BinScan()

        Dim FileCount As Long
        Dim FoundCount As Long
        Dim CRC As Integer
        FoundCount = 0
        FileCount = 0
        CRC = 0

        Dim mCRC32 As New fenratia.Security.Cryptography.CRC32
        Dim Result As Object
        FolderBrowserDialog1.Description = "Select your ROM directory"
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim fInfos() As System.IO.FileInfo
            Dim fInfo As System.IO.FileInfo
            ' GroupBox12 holds the progress labels and is shown here, because the expert toggle
            ' always hides it.
            GroupBox12.Visible = True
            Me.Refresh()
            Dim mainDir As New System.IO.DirectoryInfo(FolderBrowserDialog1.SelectedPath)
            Dim binFileStream As System.IO.FileStream
            fInfos = mainDir.GetFiles("*.bin")
            For Each fInfo In fInfos
                binFileStream = New System.IO.FileStream(FolderBrowserDialog1.SelectedPath & "\" & fInfo.Name, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                ' The hash bytes are read as a little-endian Int32 and formatted as eight
                ' uppercase hex digits. For example, bytes 01 02 03 04 give 0x04030201, which
                ' becomes "04030201", and a negative value such as -1 formats as "FFFFFFFF".
                CRC = BitConverter.ToInt32(mCRC32.ComputeHash(binFileStream), 0)
                binFileStream.Close()
                Result = UpdateDB(targetmdb, "[Binary]", FolderBrowserDialog1.SelectedPath & "\" & fInfo.Name, "games_total", True, "[CRC]", String.Format("{0:X8}", CRC))
                If Result <> 0 Then
                    FoundCount = FoundCount + 1
                End If

                ' The labels are refreshed after every file because the loop runs on the UI
                ' thread, and they would not otherwise repaint until the scan ends.
                scan_result_label.Text = FoundCount
                scan_result_label.Refresh()
                FileCount += 1
                file_count_label.Text = FileCount
                file_count_label.Refresh()
            Next
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        BinScan()
    End Sub

    Private Sub CRC_Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CRC_Label.Click
        clearcombos()
    End Sub

    ''' <summary>
    ''' Double-clicking the CRC label swaps it for an edit box. CRCBox_KeyPress ends the edit.
    ''' </summary>
    Private Sub CRC_Label_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CRC_Label.DoubleClick
        CRC_Label.Visible = False
        CRCBox.Visible = True
        CRCBox.Focus()
    End Sub

    Private Sub CRCBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CRCBox.KeyPress
        ' Enter (13) saves the typed text as the CRC of the selected game's row, found by ID, and
        ' updates the label. Escape (27) restores the label without saving, so the old text stays.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            CRCBox.Visible = False
            CRC_Label.Text = CRCBox.Text
            UpdateDB(targetmdb, "[crc]", CRCBox.Text, "games_total", False, "ID", TreeView1.SelectedNode.Tag)
            CRC_Label.Visible = True
            TreeView1.Focus()

        ElseIf Asc(e.KeyChar) = 27 Then
            CRCBox.Visible = False
            CRC_Label.Visible = True
            TreeView1.Focus()


        End If
    End Sub

#Region "tree"

    Private Sub dis_hier_radio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dis_hier_radio.Click
        FillTreeView(SortCombo.SelectedItem, False)

    End Sub

    Private Sub dis_flat_radio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dis_flat_radio.Click
        FillTreeView(SortCombo.SelectedItem, False)
    End Sub

    Private Sub SortCombo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SortCombo2.SelectedIndexChanged
        FillTreeView(SortCombo.SelectedItem, False)
        TreeView1.Focus()

    End Sub
#End Region

    Private Sub LaunchManualButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchManualButton.Click
        Dim manual As String

        ' When the Manual value is missing, DBNull or empty, the fallback "no_manual.pdf" is used.
        ' Either name is resolved relative to the media folder in Media_Path.
        manual = GetValue(General.targetmdb, "Manual", "ID", TreeView1.SelectedNode.Tag, "games_total", False)
        If manual Is Nothing Or manual Is System.DBNull.Value Or manual = "" Then
            manual = "no_manual.pdf"
        End If
        manual = Media_Path.Text & "\" & manual
        OpenWithDesktop(manual)
    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        OpenWithDesktop("www.lorbera.example")
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        OpenWithDesktop("www.lorbera.example")
    End Sub

    ''' <summary>
    ''' Imports manual file names from another .tvb file. Each row of its import table supplies a
    ''' CRC and a manual name. UpdateDB sets Manual on games matched by CRC, and rows with a nonzero
    ''' result are counted in the final message. At least one import checkbox must be ticked, or the
    ''' handler stops before any dialog opens.
    ''' </summary>
    Private Sub ImportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportButton.Click
        Dim sourcemdb As String
        Dim iCount As Long
        Dim cmd As OleDb.OleDbDataAdapter
        Dim DS As DataSet
        Dim Result As Object
        Dim import_manual As String
        Dim import_CRC As String

        iCount = 0

        If RecordsImport_Check.Checked = False And ManualImport_Check.Checked = False Then
            MsgBox("Please select a import criteria")
            Exit Sub
        End If

        With OpenFileDialog3
            .Filter = "tvb-files (*.tvb)|*.tvb"
            .FilterIndex = 1
            .RestoreDirectory = False
            .Title = "Select a Database"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                sourcemdb = .FileName
                Dim strConnString As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & _
                sourcemdb

                Dim ole_con As New OleDb.OleDbConnection()
                ole_con.ConnectionString = strConnString

                cmd = New OleDb.OleDbDataAdapter("Select * from import", ole_con)
                DS = New DataSet
                cmd.Fill(DS, "import")

                Dim dr As DataRow

                For Each dr In DS.Tables("import").Rows
                    import_CRC = dr("CRC")
                    import_manual = dr("manual")
                    Result = UpdateDB(targetmdb, "Manual", import_manual, "games_total", True, "CRC", import_CRC)
                    If Result <> 0 Then
                        iCount = iCount + 1
                    End If

                Next

                ole_con.Close()
                DS = Nothing
                cmd = Nothing

                MsgBox("Games updated: " & CStr(iCount))

            End If
        End With
    End Sub
    ''' <summary>
    ''' Prepares export.tvb in the application folder with an empty Import table whose CRC and
    ''' Manual columns are the ones ImportButton_Click reads. An existing file has its old Import
    ''' table dropped first. Otherwise the file is created before the table is added.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click

        Dim export_file As New System.IO.FileInfo(System.AppDomain.CurrentDomain.BaseDirectory & "\export.tvb")

        Dim MyConn As Object
        Dim MyCommand As New OleDb.OleDbCommand
        Dim SQLStr As String


        MyConn = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OleDb.4.0;data source=" & (System.AppDomain.CurrentDomain.BaseDirectory) & "\export.tvb")


        If export_file.Exists Then
            SQLStr = "DROP TABLE Import"
            MyConn.Open()
            MyCommand = New OleDb.OleDbCommand(SQLStr, MyConn)
            MyCommand.ExecuteNonQuery()
            MyConn.Close()
        Else

            If CreateAccessDatabase() Then
                MsgBox("Database Created")
            Else
                MsgBox("Database Creation Failed")
            End If
        End If

        SQLStr = "CREATE TABLE Import ([Id] COUNTER, [CRC] TEXT(50), [Manual] TEXT(250))"
        MyConn.Open()
        MyCommand = New OleDb.OleDbCommand(SQLStr, MyConn)
        MyCommand.ExecuteNonQuery()
        MyConn.Close()
    End Sub

#Region "XDVG"

  
    ''' <summary>
    ''' The favourites editor is enabled only in the hierarchical view.
    ''' </summary>
    Private Sub dis_flat_radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dis_flat_radio.CheckedChanged
        EditFavButton.Enabled = False

    End Sub

    Private Sub dis_hier_radio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dis_hier_radio.CheckedChanged
        EditFavButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Lays out the form for an 800 or 1024 wide screen by moving the tree, tab control and expert
    ''' panel controls. Any other value leaves the layout unchanged. The expert width is 200 pixels
    ''' more than the normal width in both cases (795 against 595, 925 against 725).
    ''' </summary>
    Private Sub ChangeTVBSize(ByVal cur_res As Long, ByVal expert As Boolean)

        Select Case cur_res

            Case 800
                TreeView1.Width = 136
                LaunchGameButton.Width = 88
                CollapseAllButton.Location = New System.Drawing.Point(96, 496)
                ExpandAllButton.Location = New System.Drawing.Point(120, 496)
                TabControl1.Location = New System.Drawing.Point(150, 8)
                Label42.Location = New System.Drawing.Point(598, 8)
                GroupBox11.Location = New System.Drawing.Point(590, 30)
                GroupBox14.Location = New System.Drawing.Point(590, 110)
                GroupBox13.Location = New System.Drawing.Point(590, 287)
                GroupBox15.Location = New System.Drawing.Point(590, 345)
                GroupBox16.Location = New System.Drawing.Point(590, 405)
                GroupBox12.Location = New System.Drawing.Point(590, 472)
                If expert = True Then
                    Me.Width = 795
                Else
                    Me.Width = 595
                End If


            Case 1024
                TreeView1.Width = 264
                LaunchGameButton.Width = 216
                CollapseAllButton.Location = New System.Drawing.Point(224, 496)
                ExpandAllButton.Location = New System.Drawing.Point(248, 496)
                TabControl1.Location = New System.Drawing.Point(280, 8)
                Label42.Location = New System.Drawing.Point(728, 8)
                GroupBox11.Location = New System.Drawing.Point(720, 30)
                GroupBox14.Location = New System.Drawing.Point(720, 110)
                GroupBox13.Location = New System.Drawing.Point(720, 287)
                GroupBox15.Location = New System.Drawing.Point(720, 345)
                GroupBox16.Location = New System.Drawing.Point(720, 405)
                GroupBox12.Location = New System.Drawing.Point(720, 472)
                If expert = True Then
                    Me.Width = 925
                Else
                    Me.Width = 725
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Always passes expert as True, so switching resolution sets the widened expert width whatever
    ''' the current state of ExpertButton.
    ''' </summary>
    Private Sub Radio1024_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio1024.CheckedChanged
        ChangeTVBSize(1024, True)
    End Sub

    Private Sub Radio800_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio800.CheckedChanged
        ChangeTVBSize(800, True)
    End Sub

    Private Sub P1Define_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1Define_Button.Click
        Dim mypl1 As New Player1
        ' WhatPlayer is set before Show so the value is already in place when the new Player1 form
        ' opens. Both buttons share this one form class.
        WhatPlayer = 1
        mypl1.Show()

    End Sub

    Private Sub P2Define_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P2Define_Button.Click
        Dim mypl1 As New Player1
        WhatPlayer = 2
        mypl1.Show()

    End Sub

   
    Private Sub TabPage8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage8.Click

    End Sub

    Private Sub WebSearchButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebSearchButton.Click
        Dim strName As String
        ' Runs a web search on the node text prefixed with "videopac" and shows the result in the
        ' embedded browser.
        strName = "http://www.google.com/search?hl=de&q=videopac " & TreeView1.SelectedNode.Text & "&meta="
        AxWebBrowser2.Navigate(strName)
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim strName As String

        ' A node text starting with two digits is treated as a game number and opens that game's
        ' page, with a leading zero dropped: "07 …" gives "7" and "12 …" gives "12". Any other
        ' text falls back to the web search.
        If IsNumeric(TreeView1.SelectedNode.Text.Substring(0, 2)) Then
            If TreeView1.SelectedNode.Text.Chars(0) = "0" Then
                strName = "http://videopac.org/games/" & TreeView1.SelectedNode.Text.Substring(1, 1)
            Else
                strName = "http://videopac.org/games/" & TreeView1.SelectedNode.Text.Substring(0, 2)
            End If
        Else
            strName = "http://www.google.com/search?hl=de&q=videopac " & TreeView1.SelectedNode.Text & "&meta="
        End If
        AxWebBrowser2.Navigate(strName)
    End Sub

    ''' <summary>
    ''' Both buttons build the same Excel sheet for the language chosen in LangCombo.
    ''' </summary>
    Private Sub XLS_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XLS_Button.Click
        CreateExcelSheet(CType(LangCombo.SelectedValue, Long))
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        CreateExcelSheet(CType(LangCombo.SelectedValue, Long))
    End Sub

    ''' <summary>
    ''' Opens the embedded browser's current page in the desktop's default handler.
    ''' </summary>
    Private Sub WebLaunchExtern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WebLaunchExtern.Click
        OpenWithDesktop(AxWebBrowser2.LocationURL)
    End Sub
#End Region

    Private Sub CartImage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CartImage.DoubleClick
        OpenImageInApp(TreeView1.SelectedNode.Tag, 2)
    End Sub
    ''' <summary>
    ''' WhatToDisplay codes: 1 cover, 2 cartridge, 3 index card, 4–5 extra pictures, 6–7
    ''' screenshots. Codes 1–3 read file names from the database, 4–7 from labels already filled in.
    ''' </summary>
    Public Sub OpenImageInApp(ByVal GID As Long, ByVal WhatToDisplay As Long)
        ' Left Nothing for codes outside 1–7. In VB, Nothing compares equal to "", so the check
        ' below then opens nothing.
        Dim FileName As String
        
        Select Case WhatToDisplay
            Case 1 'backcover/frontcover
                ' When the toggle button is captioned "BackCover", the front cover is opened;
                ' otherwise the back cover.
                If BackCoverButton.Text = "BackCover" Then
                    FileName = GetValue(General.targetmdb, "FrontCover", "[ID]", GID, "games_total", False)
                Else
                    FileName = GetValue(General.targetmdb, "BackCover", "[ID]", GID, "games_total", False)
                End If
            Case 2 'cartridge
                FileName = GetValue(General.targetmdb, "Cartridge", "[ID]", GID, "games_total", False)
            Case 3 'indexcard
                FileName = GetValue(General.targetmdb, "Indexcard", "[ID]", GID, "games_total", False)
            Case 4 'extrapic1
                FileName = E1Label.Text
            Case 5 'extrapic2
                FileName = E2Label.Text
            Case 6 'screenshot1
                FileName = S1Label.Text
            Case 7 'screenshot2
                FileName = S2Label.Text
        End Select

        ' Stored names are relative, so they are joined to the media folder before being handed to
        ' the desktop.
        If FileName <> "" Then
            FileName = Media_Path.Text & "\" & FileName
            OpenWithDesktop(FileName)
        End If

    End Sub

    ''' <summary>
    ''' The double-click handlers below map each picture box to its OpenImageInApp code for the
    ''' selected game.
    ''' </summary>
    Private Sub IndexImage_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IndexImage.DoubleClick
        OpenImageInApp(TreeView1.SelectedNode.Tag, 3)

    End Sub

    Private Sub I_ExtraPic1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_ExtraPic1.DoubleClick
        OpenImageInApp(TreeView1.SelectedNode.Tag, 4)
    End Sub

    Private Sub I_ExtraPic2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_ExtraPic2.DoubleClick
        OpenImageInApp(TreeView1.SelectedNode.Tag, 5)
    End Sub

    Private Sub I_Screenshot1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_Screenshot1.DoubleClick
        OpenImageInApp(TreeView1.SelectedNode.Tag, 6)
    End Sub

    Private Sub I_Screenshot2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles I_Screenshot2.DoubleClick
        OpenImageInApp(TreeView1.SelectedNode.Tag, 7)
    End Sub

End Class
