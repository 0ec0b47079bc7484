' Fills one tab of the main form with data for a single game record, which comes from an Access
' database read through the Jet OLE DB provider. feeddata loads the game's games_total row by ID,
' sets the launch controls from its binary column, then branches on the tab index. The branches
' show cover, cartridge and index-card images, a manual, a web page, paged screenshots or extra
' pictures, or the editable metadata fields. The four paging click handlers read the page labels
' that feeddata last wrote, work out the next zero-based page, and call feeddata again for the
' screenshot or extra-picture tab.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Core
Imports System
Imports System.Data
Imports System.IO
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Drawing

Imports Microsoft.Win32
Imports System.Windows.Forms

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' whattab picks the tab to fill, whatid is the games_total ID, and whatpage is a zero-based
    ''' page index that only the screenshot (3) and extra-picture (4) tabs use; two images make up
    ''' one page.
    ''' </summary>
    Private Sub feeddata(ByVal whattab As Long, ByVal whatid As Long, ByVal whatpage As Long)
        Dim backcover, frontcover, cartridge, indexcard As String
        ' Declared as Object so it can hold DBNull.Value as well as a value; it stays Nothing if
        ' the query returns no row.
        Dim gamebinary As Object
        ' These hold raw column values that may be DBNull; the metadata branch replaces nulls with
        ' "" or "0" before they reach any control.
        Dim binaryfile, barcode, collecting, crc, description, instrnr, lastebay, manualfile, scoreadr, scoretype, ukguide As Object
        Dim whatversion, rarity, manu As String
        Dim whattype, whatrarity, whatmanu, releaseyear, whatyear, highscore, whatvariation As Long
        Dim isincollection As Boolean

        Dim row As DataRow
        Dim constr As String
        ' targetmdb is the path of the Access database file that every query in this method reads.
        constr = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & targetmdb
        Dim olecn As New OleDbConnection
        olecn.ConnectionString = constr
        Dim adapter As New OleDbDataAdapter("Select * from games_Total where ID=" & whatid, olecn)
        Dim ds As New DataSet
        ' Fill opens the closed connection itself and closes it again afterwards, so no explicit
        ' Open is needed.
        adapter.Fill(ds, "games_total")
        ' The query filters on ID, so it normally returns one row; if several rows come back, the
        ' last one wins.
        For Each row In ds.Tables("games_total").Rows
            gamebinary = row.Item("binary")
        Next

        ' The launch and Kill_O2 buttons are only enabled when the game has a binary; a missing
        ' row leaves gamebinary as Nothing and disables both.
        If gamebinary Is System.DBNull.Value Or gamebinary Is Nothing Then
            LaunchGameButton.Enabled = False
            Kill_O2.Enabled = False
        Else
            LaunchGameButton.Enabled = True
            Kill_O2.Enabled = True
        End If

        Select Case whattab
            Case 0 'backcoverbutton

                ' Both paths are built by prefixing Media_Path, so the database stores paths
                ' relative to the media folder.
                For Each row In ds.Tables("games_total").Rows
                    frontcover = Media_Path.Text & "\" & row.Item("frontcover")
                    backcover = Media_Path.Text & "\" & row.Item("backcover")
                Next


                BackCoverButton.Text = "BackCover"

                ' Concatenation always produces a string, so frontcover is Nothing only when no
                ' row was read; a path to a file that does not exist falls back to the placeholder
                ' through the FileInfo check.
                If frontcover Is Nothing Or frontcover Is System.DBNull.Value Then
                    frontcover = Media_Path.Text & "\" & "no_box.jpg"
                Else
                    Dim fifront As New FileInfo(frontcover)
                    If fifront.Exists = False Then
                        frontcover = Media_Path.Text & "\" & "no_box.jpg"
                    End If
                End If


                ' The back cover is not loaded here; this branch only decides whether
                ' BackCoverButton is shown, and it shows the button only when the back-cover file
                ' exists.
                If backcover Is Nothing Or backcover Is System.DBNull.Value Then
                    backcover = Media_Path.Text & "\" & "no_box.jpg"
                    BackCoverButton.Visible = False
                Else
                    Dim fiback As New FileInfo(backcover)
                    If fiback.Exists = False Then
                        BackCoverButton.Visible = False
                    Else
                        BackCoverButton.Visible = True
                    End If
                End If

                ' Image.FromFile keeps the file open until the image is disposed, so the previous
                ' image is released before it is replaced.
                If Not (BoxImage1.Image Is Nothing) Then
                    BoxImage1.Image.Dispose()
                End If

                ' The placeholder files must exist in Media_Path, because FromFile throws when the
                ' file is missing.
                BoxImage1.Image = System.Drawing.Image.FromFile(frontcover.Replace("\", System.IO.Path.DirectorySeparatorChar))


            Case 1 'indexcards
                For Each row In ds.Tables("games_total").Rows
                    cartridge = Media_Path.Text & "\" & row.Item("cartridge")
                    indexcard = Media_Path.Text & "\" & row.Item("indexcard")
                Next

                ' Same fallback as the covers: no row or a missing file gives the no_cart.jpg and
                ' no_index.jpg placeholders.
                If cartridge Is Nothing Or cartridge Is System.DBNull.Value Then
                    cartridge = Media_Path.Text & "\" & "no_cart.jpg"
                Else
                    Dim ficart As New FileInfo(cartridge)
                    If ficart.Exists = False Then
                        cartridge = Media_Path.Text & "\" & "no_cart.jpg"
                    End If
                End If

                If indexcard Is Nothing Or indexcard Is System.DBNull.Value Then
                    indexcard = Media_Path.Text & "\" & "no_index.jpg"
                Else
                    Dim fiindex As New FileInfo(indexcard)
                    If fiindex.Exists = False Then
                        indexcard = Media_Path.Text & "\" & "no_index.jpg"
                    End If
                End If


                If Not (CartImage.Image Is Nothing) Then
                    CartImage.Image.Dispose()
                End If

                If Not (IndexImage.Image Is Nothing) Then
                    IndexImage.Image.Dispose()
                End If

                CartImage.Image = System.Drawing.Image.FromFile(cartridge.Replace("\", System.IO.Path.DirectorySeparatorChar))
                IndexImage.Image = System.Drawing.Image.FromFile(indexcard.Replace("\", System.IO.Path.DirectorySeparatorChar))


            Case 2 'manual
                Dim manual As String
                ' The manual is looked up by the selected tree node's Tag rather than whatid;
                ' callers pass that Tag as whatid, so both refer to the same game.
                manual = DataAccess.GetValue(targetmdb, "Manual", "ID", TreeView1.SelectedNode.Tag, "games_total", False)
                ' An empty or null manual field falls back to no_manual.pdf in the media folder,
                ' which the browser control then opens.
                If manual Is Nothing Or manual Is System.DBNull.Value Or manual = "" Then
                    manual = "no_manual.pdf"
                End If
                manual = Media_Path.Text & "\" & manual

                AxWebBrowser1.Navigate(manual)


            Case 5 'web
                Dim weburl As String
                ' Substring(0, 2) needs at least two characters in the node text. Node text that
                ' starts with two digits selects a game page: "07 ..." drops the leading zero and
                ' gives ".../games/7", while "42 ..." gives ".../games/42".
                If IsNumeric(TreeView1.SelectedNode.Text.Substring(0, 2)) Then
                    If TreeView1.SelectedNode.Text.Chars(0) = "0" Then
                        weburl = "http://videopac.org/games/" & TreeView1.SelectedNode.Text.Substring(1, 1)
                    Else
                        weburl = "http://videopac.org/games/" & TreeView1.SelectedNode.Text.Substring(0, 2)
                    End If
                Else
                    ' Any other node text is sent as a web search query instead.
                    weburl = "http://www.google.com/search?hl=de&q=videopac " & TreeView1.SelectedNode.Text & "&meta="
                End If

                AxWebBrowser2.Navigate(weburl)


            Case 4 'extra pictures
                ' Holds at most 101 paths (indexes 0 to 100); slots past the last picture stay
                ' Nothing and are later replaced by the placeholder.
                Dim extrapics(100) As String
                Dim extracount, extrapage, extrapages, t As Long
                Dim fiextra As FileInfo
                extracount = 0
                adapter = New OleDbDataAdapter("Select * from extra_pics where GID=" & whatid, olecn)
                ds = New DataSet
                adapter.Fill(ds, "extra_pics")
                For Each row In ds.Tables("extra_pics").Rows
                    extrapics(extracount) = Media_Path.Text & "\" & row.Item("extrapic")
                    extracount = extracount + 1
                Next

                ' Both branches give whatpage * 2: page 0 starts at index 0, and page 2 starts at
                ' index 4.
                If whatpage = 0 Then
                    extrapage = 0
                Else
                    extrapage = whatpage * 2
                End If

                ' Only the two slots on the requested page are checked. An empty slot or a missing
                ' file becomes no_extra.jpg, so with 3 pictures page 1 shows index 2 and the
                ' placeholder at index 3.
                For t = extrapage To extrapage + 1
                    If extrapics(t) Is System.DBNull.Value Or extrapics(t) Is Nothing Then
                        extrapics(t) = Media_Path.Text & "\" & "no_extra.jpg"
                    End If
                    fiextra = New FileInfo(extrapics(t))
                    If fiextra.Exists = False Then
                        extrapics(t) = Media_Path.Text & "\" & "no_extra.jpg"
                    End If
                Next

                If Not (I_ExtraPic1.Image Is Nothing) Then
                    I_ExtraPic1.Image.Dispose()
                End If

                If Not (I_ExtraPic2.Image Is Nothing) Then
                    I_ExtraPic2.Image.Dispose()
                End If

                ' The label shows only the file name, which is the last segment after splitting
                ' the path on backslashes.
                E1Label.Text = extrapics(extrapage).Split("\"c)(extrapics(extrapage).Split("\"c).GetUpperBound(0))
                ' Context-menu items 0 and 2 are disabled while the placeholder is shown, so those
                ' actions never apply to no_extra.jpg.
                If E1Label.Text = "no_extra.jpg" Then
                    ExtraContext1.MenuItems(0).Enabled = False
                    ExtraContext1.MenuItems(2).Enabled = False
                Else
                    ExtraContext1.MenuItems(0).Enabled = True
                    ExtraContext1.MenuItems(2).Enabled = True
                End If
                I_ExtraPic1.Image = System.Drawing.Image.FromFile(extrapics(extrapage).Replace("\", System.IO.Path.DirectorySeparatorChar))

                ' With no pictures at all, the second slot on page 0 is also set to the
                ' placeholder.
                If extracount = 0 Then
                    extrapics(1) = Media_Path.Text & "\" & "no_extra.jpg"
                End If
                If extrapics(whatpage + 1) Is Nothing Then
                    extrapics(whatpage + 1) = Media_Path.Text & "\" & "no_extra.jpg"
                End If

                E2Label.Text = extrapics(extrapage + 1).Split("\"c)(extrapics(extrapage + 1).Split("\"c).GetUpperBound(0))
                If E2Label.Text = "no_extra.jpg" Then
                    ExtraContext2.MenuItems(0).Enabled = False
                    ExtraContext2.MenuItems(2).Enabled = False
                Else
                    ExtraContext2.MenuItems(0).Enabled = True
                    ExtraContext2.MenuItems(2).Enabled = True
                End If
                I_ExtraPic2.Image = System.Drawing.Image.FromFile(extrapics(extrapage + 1).Replace("\", System.IO.Path.DirectorySeparatorChar))

                ' Page count is the picture count divided by two and rounded up: 5 pictures give
                ' Ceiling(2.5) = 3 pages.
                extrapages = CInt(System.Math.Ceiling(extracount / 2))
                If extracount = 0 Then
                    E_Current_Page.Text = "0"
                    E_Pages.Text = "0"
                Else
                    ' The label is one-based while whatpage is zero-based; the paging handlers
                    ' rely on this offset to compute the next page.
                    E_Current_Page.Text = CStr(whatpage + 1)
                    E_Pages.Text = CStr(extrapages)
                End If

                ' With zero pages or one page there is nothing to step through, so both paging
                ' buttons are disabled.
                If extrapages = 0 Or extrapages = 1 Then
                    E_Prev.Enabled = False
                    E_Forward.Enabled = False
                Else
                    E_Prev.Enabled = True
                    E_Forward.Enabled = True
                End If


            Case 3 'screenshots
                Dim screens(100) As String
                Dim variation, screencount, screenpage, screenpages, w As Long
                Dim fiscreen As FileInfo
                ' A nonzero variation value shows the button that copies screenshots; the value is
                ' read by the selected node's Tag.
                variation = DataAccess.GetValue(targetmdb, "variation", "ID", TreeView1.SelectedNode.Tag, "games_total", False)
                If variation <> 0 Then
                    CopyScreenshotsButton.Visible = True
                Else
                    CopyScreenshotsButton.Visible = False
                End If

                screencount = 0
                adapter = New OleDbDataAdapter("Select * from screenshots where GID=" & whatid, olecn)
                ds = New DataSet
                adapter.Fill(ds, "screenshots")
                For Each row In ds.Tables("screenshots").Rows
                    screens(screencount) = Media_Path.Text & "\" & row.Item("Screenshot")
                    screencount = screencount + 1
                Next

                ' Same paging arithmetic as the extra pictures: page n starts at index n * 2 of
                ' the screens array.
                If whatpage = 0 Then
                    screenpage = 0
                Else
                    screenpage = whatpage * 2
                End If

                ' Empty slots and files that do not exist on the current page become no_screen.jpg
                ' before they are loaded.
                For w = screenpage To screenpage + 1
                    If screens(w) Is System.DBNull.Value Or screens(w) Is Nothing Then
                        screens(w) = Media_Path.Text & "\" & "no_screen.jpg"
                    End If
                    fiscreen = New FileInfo(screens(w))
                    If fiscreen.Exists = False Then
                        screens(w) = Media_Path.Text & "\" & "no_screen.jpg"
                    End If
                Next

                If Not (I_Screenshot1.Image Is Nothing) Then
                    I_Screenshot1.Image.Dispose()
                End If

                If Not (I_Screenshot2.Image Is Nothing) Then
                    I_Screenshot2.Image.Dispose()
                End If

                ' The file-name label doubles as the placeholder test below, which enables or
                ' disables the context-menu items.
                S1Label.Text = screens(screenpage).Split("\"c)(screens(screenpage).Split("\"c).GetUpperBound(0))
                If S1Label.Text = "no_screen.jpg" Then
                    Screencontext1.MenuItems(0).Enabled = False
                    Screencontext1.MenuItems(2).Enabled = False
                Else
                    Screencontext1.MenuItems(0).Enabled = True
                    Screencontext1.MenuItems(2).Enabled = True
                End If
                I_Screenshot1.Image = System.Drawing.Image.FromFile(screens(screenpage).Replace("\", System.IO.Path.DirectorySeparatorChar))

                ' With no screenshots, slot 1 is set to the placeholder so page 0 still shows two
                ' images.
                If screencount = 0 Then
                    screens(1) = Media_Path.Text & "\" & "no_screen.jpg"
                End If
                If screens(whatpage + 1) Is Nothing Then
                    screens(whatpage + 1) = Media_Path.Text & "\" & "no_screen.jpg"
                End If

                S2Label.Text = screens(screenpage + 1).Split("\"c)(screens(screenpage + 1).Split("\"c).GetUpperBound(0))
                If S2Label.Text = "no_screen.jpg" Then
                    Screencontext2.MenuItems(0).Enabled = False
                    Screencontext2.MenuItems(2).Enabled = False
                Else
                    Screencontext2.MenuItems(0).Enabled = True
                    Screencontext2.MenuItems(2).Enabled = True
                End If
                I_Screenshot2.Image = System.Drawing.Image.FromFile(screens(screenpage + 1).Replace("\", System.IO.Path.DirectorySeparatorChar))

                ' For example, 4 screenshots give 2 pages, and the labels read "1" and "2" when
                ' whatpage is 0.
                screenpages = CInt(System.Math.Ceiling(screencount / 2))
                If screencount = 0 Then
                    S_Current_Page.Text = "0"
                    S_Pages.Text = "0"
                Else
                    S_Current_Page.Text = CStr(whatpage + 1)
                    S_Pages.Text = CStr(screenpages)
                End If

                If screenpages = 0 Or screenpages = 1 Then
                    S_Prev.Enabled = False
                    S_Forward.Enabled = False
                Else
                    S_Prev.Enabled = True
                    S_Forward.Enabled = True
                End If


            ' The DataSet lookup of table names ignores case when only one table matches, so
            ' "Games_total" finds the table filled above.
            Case 6 'metadata
                For Each row In ds.Tables("Games_total").Rows
                    ' Variation, Version, Type, R_ID, Rarity, releaseyear, Year, M_ID,
                    ' Manufacturer and IsInCollection are assigned without a null check, so they
                    ' must be non-null for the conversion to succeed; highscore alone defaults to
                    ' 0.
                    whatvariation = row.Item("Variation")
                    highscore = If(IsDBNull(row.Item("highscore")), 0, row.Item("highscore"))
                    whatversion = row.Item("Version")
                    whattype = row.Item("Type")
                    whatrarity = row.Item("R_ID")
                    rarity = row.Item("Rarity")
                    releaseyear = row.Item("releaseyear")
                    whatyear = row.Item("Year")
                    whatmanu = row.Item("M_ID")
                    manu = row.Item("Manufacturer")
                    ukguide = row.Item("UK_Guide")
                    lastebay = row.Item("Last Ebay")
                    instrnr = row.Item("InstrNr")
                    barcode = row.Item("Barcode")
                    binaryfile = row.Item("binary")
                    description = row.Item("description")
                    collecting = row.Item("Collecting")
                    isincollection = row.Item("IsInCollection")
                    crc = row.Item("CRC")
                    manualfile = row.Item("manual")
                    scoreadr = row.Item("ScoreAdr")
                    scoretype = row.Item("Scoretype")
                Next

                ' Score fields default to "0" and text fields default to "", so the labels and
                ' boxes below never receive DBNull.
                If scoretype Is System.DBNull.Value Or scoretype Is Nothing Then
                    scoretype = "0"
                End If
                If scoreadr Is System.DBNull.Value Or scoreadr Is Nothing Then
                    scoreadr = "0"
                End If
                If ukguide Is System.DBNull.Value Or ukguide Is Nothing Then
                    ukguide = ""
                End If
                If lastebay Is System.DBNull.Value Or lastebay Is Nothing Then
                    lastebay = ""
                End If
                If instrnr Is System.DBNull.Value Or instrnr Is Nothing Then
                    instrnr = ""
                End If
                If barcode Is System.DBNull.Value Or barcode Is Nothing Then
                    barcode = ""
                End If
                If binaryfile Is System.DBNull.Value Or binaryfile Is Nothing Then
                    binaryfile = ""
                End If
                If description Is System.DBNull.Value Or description Is Nothing Then
                    description = ""
                End If
                If collecting Is System.DBNull.Value Or collecting Is Nothing Then
                    collecting = ""
                End If
                If crc Is System.DBNull.Value Or crc Is Nothing Then
                    crc = ""
                End If
                If manualfile Is System.DBNull.Value Or manualfile Is Nothing Then
                    manualfile = ""
                End If

                ' The combo box is selected by finding the item "Yes" or "No" in its list, so both
                ' strings must be among its items.
                If isincollection Then
                    isinlabel.Text = "Yes"
                    isinbox.SelectedIndex = isinbox.Items.IndexOf("Yes")
                Else
                    isinlabel.Text = "No"
                    isinbox.SelectedIndex = isinbox.Items.IndexOf("No")
                End If
                collbox.Text = collecting
                DescriptionBox.Text = description

                ' Only the file-name part of the stored binary path is shown.
                binarylabel.Text = System.IO.Path.GetFileName(binaryfile)

                ' Each field goes into both a read-only label and an edit box, so the labels keep
                ' showing the stored value while the box is edited.
                HScoreLabel.Text = highscore
                HScoreBox.Text = highscore

                UKLabel.Text = ukguide
                UKBox.Text = ukguide

                instrlabel.Text = instrnr
                instrbox.Text = instrnr

                LastEbayLabel.Text = lastebay
                LastEbayBox.Text = lastebay

                barcodelabel.Text = barcode
                barcodebox.Text = barcode


                BoxTypeLabel.Text = whatversion
                ' The combo boxes are set by SelectedValue from ID columns, while the labels show
                ' the matching display text.
                BoxTypeCombo.SelectedValue = whattype


                RarityLabel.Text = rarity
                RarityCombo.SelectedValue = whatrarity


                ReleaseLabel.Text = whatyear
                ReleaseCombo.SelectedValue = releaseyear


                ManuLabel.Text = manu
                ManuCombo.SelectedValue = whatmanu

                CRC_Label.Text = crc
                CRCBox.Text = crc

                ManualLabel.Text = manualfile

                ScoreAdressLabel.Text = scoreadr
                ScoreAdrBox.Text = scoreadr

                ScoreTypeBox.Text = scoretype
                ScoreTypeLabel.Text = scoretype

                ' Buttons that copy description and collection data only appear for records whose
                ' Variation is nonzero.
                If whatvariation <> 0 Then
                    CopyDesButton.Visible = True
                    CopyCollButton.Visible = True
                Else
                    CopyDesButton.Visible = False
                    CopyCollButton.Visible = False
                End If

        End Select
        ' Focus goes back to the tree after any tab is filled.
        olecn.Close()
        olecn = Nothing
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' S_Current_Page is one-based, so its number is already the zero-based index of the next page.
    ''' For example, "2" of "3" loads index 2, and being on the last page wraps back to index 0.
    ''' </summary>
    Private Sub S_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S_Forward.Click
        Dim thepage As Long
        ' This is a string comparison of the two label texts; with no screenshots both read "0",
        ' so the handler reloads page 0.
        If S_Current_Page.Text = S_Pages.Text Then
            thepage = 0
        Else
            thepage = CLng(S_Current_Page.Text)
        End If

        feeddata(3, TreeView1.SelectedNode.Tag, thepage)
    End Sub

    Private Sub S_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles S_Prev.Click
        Dim i As Long

        ' Going back from page 1 wraps to the last page, which is index S_Pages - 1; otherwise the
        ' current label minus two gives the previous zero-based index, so "3" becomes 1.
        If CDbl(S_Current_Page.Text) = 1 Then
            i = CDbl(S_Pages.Text) - 1
        Else
            i = CDbl(S_Current_Page.Text) - 2
        End If

        feeddata(3, TreeView1.SelectedNode.Tag, i)

    End Sub
    ''' <summary>
    ''' Mirrors S_Prev_Click for the extra-picture tab; for example, label "1" of "4" wraps to index
    ''' 3.
    ''' </summary>
    Private Sub E_Prev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles E_Prev.Click
        Dim i As Long

        If CDbl(E_Current_Page.Text) = 1 Then
            i = CDbl(E_Pages.Text) - 1
        Else
            i = CDbl(E_Current_Page.Text) - 2
        End If
        feeddata(4, TreeView1.SelectedNode.Tag, i)

    End Sub

    ''' <summary>
    ''' Mirrors S_Forward_Click for the extra-picture tab: the label value becomes the next index,
    ''' and the last page wraps to 0.
    ''' </summary>
    Private Sub E_Forward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles E_Forward.Click
        Dim i As Long
        If E_Current_Page.Text = E_Pages.Text Then
            i = 0
        Else
            i = CLng(E_Current_Page.Text)
        End If

        feeddata(4, TreeView1.SelectedNode.Tag, i)
    End Sub

End Class
