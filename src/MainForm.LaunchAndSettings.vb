' Launches the emulator for the selected game and keeps the launcher's emulator settings in the
' current user's registry. startgame turns the checked options and slider values into a config
' file in the emulator folder, adds score data from the games_total table when the launch comes
' from the database, then starts o2em.exe with the quoted ROM path. Kill_O2 ends that process by
' finding its window by title. saveRegSettings and LoadRegSettings map the same controls to and
' from numeric values under one registry key using matching codes, so settings saved when the form
' closes come back on the next load. The remaining handlers swap cover images, store picked scan
' file names in the database, or send label clicks to clearcombos.
Imports System.Security.Permissions
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports Microsoft.Win32

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each config line is built as a string first and written later in a fixed order, and an empty
    ''' string means the line is left out. romname is the path handed to the emulator. fromdb says
    ''' whether score data should be read for the game in TreeView1's selected node.
    ''' </summary>
    Private Sub startgame(ByVal romname As String, ByVal fromdb As Boolean)
        Dim options As String
        Dim speed, limitline, binrom, scanline, shortname, scoretypeline, scoreadrline, scoreline, debugline, saveline As String
        Dim p1, p2 As String
        Dim oProcess As New Process
        Dim cfgfile As String
        Dim FS As System.IO.FileStream
        Dim SW As System.IO.StreamWriter

        ' Keeps only the file name. For example, "C:\roms\pac.bin" gives "pac.bin".
        shortname = System.IO.Path.GetFileName(romname)

        ' The optional lines start empty, so the later checks against "" skip them unless a case
        ' below fills them in.
        options = ""
        scanline = ""
        debugline = ""
        limitline = ""
        saveline = ""
        scoreadrline = ""
        scoretypeline = ""
        scoreline = ""

        ' For example, a speed slider at 100 gives "speed=100".
        speed = "speed=" & G7000_SPEED.Value
        If fromdb Then
            'let's retrieve scoretype and scoreadr
            Dim sadr As Object
            Dim sty As Object
            ' Both lookups use the ID held in the selected node's Tag, so that node must still be
            ' the game being launched.
            sadr = DataAccess.GetValue(targetmdb, "ScoreAdr", "ID", CType(TreeView1.SelectedNode.Tag, String), "games_total", False)
            sty = DataAccess.GetValue(targetmdb, "ScoreType", "ID", CType(TreeView1.SelectedNode.Tag, String), "games_total", False)
            ' A ScoreType of 0 leaves all three score lines empty. Otherwise, with ScoreAdr 12 and
            ' ScoreType 3, the lines become "scoreadr=12", "scoretype=3" and "score=" followed by
            ' the stored Highscore.
            If sty = 0 Then
                scoreadrline = ""
                scoretypeline = ""
                scoreline = ""
            Else
                scoreadrline = "scoreadr=" & sadr
                scoretypeline = "scoretype=" & sty
                scoreline = "score=" & DataAccess.GetValue(targetmdb, "Highscore", "ID", CType(TreeView1.SelectedNode.Tag, String), "games_total", False)
            End If
        End If
        If G7000_DEBUG.Checked = True Then
            debugline = "debug"
        End If
        If G7000_RESUME.Checked = True Then
            ' The save state file is named from the text before the first dot in shortname. For
            ' example, "pac.bin" becomes SAVESTATES\pac.sav under the emulator folder.
            saveline = "savefile=" & O2EM_Path.Text & "\SAVESTATES\" & shortname.Split(".")(0) & ".sav"
        End If
        ' The checkbox works the other way round: checked writes nothing, and unchecked writes
        ' "nolimit".
        If G7000_LIMIT.Checked = True Then
            limitline = ""
        Else
            limitline = "nolimit"
        End If
        ' fullscreen and wsize exclude each other, so only one of the two reaches the file.
        If G7000_FullScreen.Checked Then
            options = "fullscreen"
        Else
            options = "wsize=" & G7000_WSize.Value
        End If
        If G7000_ScanLines.Checked Then
            scanline = "scanlines"
        End If
        ' The BIOS radios are checked in the same order as the MachineType codes 0 to 3 in
        ' saveRegSettings.
        If G7000_BIOS7000.Checked Then
            binrom = "o2rom"
        ElseIf G7000_BIOS7400.Checked Then
            binrom = "g7400"
        ElseIf G7000_BIOSJOPAC.Checked Then
            binrom = "jopac"
        ElseIf G7000_BIOSC52.Checked Then
            binrom = "c52"
        End If

        ' Player 1's setting is written under s2 and player 2's under s1. P1_Right, P1_Left and
        ' P1_Joy give 1, 2 and 3, so P1_Left produces "s2=2".
        If P1_Right.Checked Then
            p1 = "s2=1"
        ElseIf P1_Left.Checked = True Then
            p1 = "s2=2"
        ElseIf P1_Joy.Checked Then
            p1 = "s2=3"
        ElseIf P1_User.Checked Then
            ' The user scheme reads five values (up, down, left, right, fire) from the program's
            ' registry key and joins them with commas. Stored values 1, 2, 3, 4 and 5 give
            ' "s2=1,2,3,4,5".
            Dim key As RegistryKey
            key = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase")
            p1 = "s2=" & key.GetValue("P1_UP") & "," & key.GetValue("P1_DOWN") & "," & key.GetValue("P1_LEFT") & "," & key.GetValue("P1_RIGHT") & "," & key.GetValue("P1_FIRE")
            key.Close()

        End If

        If P2_Right.Checked Then
            p2 = "s1=1"
        ElseIf P2_Left.Checked = True Then
            p2 = "s1=2"
        ElseIf P2_Joy.Checked Then
            p2 = "s1=3"
        ElseIf P2_User.Checked Then
            Dim key As RegistryKey
            key = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase")
            p2 = "s1=" & key.GetValue("P2_UP") & "," & key.GetValue("P2_DOWN") & "," & key.GetValue("P2_LEFT") & "," & key.GetValue("P2_RIGHT") & "," & key.GetValue("P2_FIRE")
            key.Close()
        End If

        'write configfile
        cfgfile = O2EM_Path.Text & "\o2em_def.cfg"
        ' FileMode.Create replaces any earlier o2em_def.cfg, so the file holds only the lines
        ' chosen for this launch.
        FS = New System.IO.FileStream(cfgfile, System.IO.FileMode.Create)
        SW = New System.IO.StreamWriter(FS)
        SW.WriteLine("# config made by TVB")
        SW.WriteLine("svolume=" & G7000_Volume.Value)
        SW.WriteLine("vvolume=" & G7000_VVolume.Value)
        If options <> "" Then SW.WriteLine(options)
        ' The BIOS keyword is written every time, with no empty check.
        SW.WriteLine(binrom)
        If scanline <> "" Then SW.WriteLine(scanline)

        SW.WriteLine(p1)
        SW.WriteLine(p2)

        If debugline <> "" Then SW.WriteLine(debugline)
        If limitline <> "" Then SW.WriteLine(limitline)

        SW.WriteLine(speed)
        ' With Screenshot_Path "C:\shots", shortname "pac.bin" and "bmp" selected, this writes
        ' scshot="C:\shots\pac_@.bmp". The trailing Char literal is the closing quote.
        SW.WriteLine("scshot=""" & Screenshot_Path.Text & "\" & shortname.Split(".")(0) & "_@." & ShotFileType.SelectedItem & """"c)

        ' scoreadrline is only non-empty when the game came from the database and has a nonzero
        ' ScoreType. That makes it the guard for the whole group of three score lines.
        If scoreadrline <> "" Then
            SW.WriteLine(scoreadrline)
            SW.WriteLine(scoretypeline)
            SW.WriteLine(scoreline)
        End If

        If saveline <> "" Then
            SW.WriteLine(saveline)
        End If
        ' Closing the writer flushes it and closes FS, so the file is complete before the process
        ' below starts.
        SW.Close()

        ' The quotes keep a path with spaces as one argument. For example, C:\my roms\pac.bin
        ' becomes "C:\my roms\pac.bin".
        romname = """" & romname & """"
        oProcess.StartInfo.WorkingDirectory = O2EM_Path.Text
        ' FileName is never split on spaces, so an emulator folder with spaces needs no quotes.
        oProcess.StartInfo.FileName = O2EM_Path.Text & "\o2em.exe"
        oProcess.StartInfo.Arguments = romname
        oProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
        oProcess.Start()

        ' DebugBox only displays the command line that was used. It does not run it.
        DebugBox.Text = O2EM_Path.Text & "\o2em.exe " & romname


    End Sub

    Private Sub LaunchGameButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LaunchGameButton.Click
        Dim binrom As String
        ' The ROM comes from the [binary] column of the selected game. fromdb is True so that
        ' startgame also reads the score fields for the same ID.
        binrom = DataAccess.GetValue(targetmdb, "[binary]", "ID", CType(TreeView1.SelectedNode.Tag, String), "games_total", False)
        startgame(binrom, True)
    End Sub

    Private Sub Kill_O2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kill_O2.Click
        Dim [title] As [String]
        Dim hwnd, processId, hprocess As Integer
        ' [title] is never assigned, so it stays Nothing, and only the window text from
        ' o2emversion_box, which LoadRegSettings fills from O2EM_Version, picks the window. A
        ' result of 0 means no such window was found, and the click does nothing.
        hwnd = FindWindow([title], o2emversion_box.Text)
        If hwnd = 0 Then
            Return
        Else
            processId = 0
            ' processId is filled in through the by-reference argument. It is reset to 0 first so
            ' that a failed call can be detected.
            GetWindowThreadProcessId(hwnd, processId)
            If processId = 0 Then
                MessageBox.Show("Error finding target process ID")
            Else
                hprocess = OpenProcess(&H100001, 0, processId)
                ' A zero handle ends the click without any message.
                If hprocess = 0 Then
                Else
                    If TerminateProcess(hprocess, 0) = 0 Then
                        MessageBox.Show("Error terminating process")
                    End If
                    ' The process handle is closed whether or not termination succeeded.
                    CloseHandle(hprocess)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This and each label handler below do the same thing: clicking a field label calls
    ''' clearcombos.
    ''' </summary>
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
        clearcombos()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        clearcombos()
    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        clearcombos()
    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        clearcombos()
    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label13.Click
        clearcombos()
    End Sub

    Private Sub Label14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label14.Click
        clearcombos()
    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        clearcombos()
    End Sub

    Private Sub Label16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label16.Click
        clearcombos()
    End Sub

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label17.Click
        clearcombos()
    End Sub

    Private Sub Label18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label18.Click
        clearcombos()
    End Sub

    Private Sub Label6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label6.Click
        clearcombos()
    End Sub

    Private Sub Label19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label19.Click
        clearcombos()
    End Sub

    Private Sub RarityLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RarityLabel.Click
        clearcombos()
    End Sub

    Private Sub HScoreLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HScoreLabel.Click
        clearcombos()
    End Sub

    Private Sub ReleaseLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseLabel.Click
        clearcombos()
    End Sub

    Private Sub binarylabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles binarylabel.Click
        clearcombos()
    End Sub

    Private Sub UKLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UKLabel.Click
        clearcombos()
    End Sub

    Private Sub LastEbayLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LastEbayLabel.Click
        clearcombos()
    End Sub

    Private Sub barcodelabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles barcodelabel.Click
        clearcombos()
    End Sub

    Private Sub instrlabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles instrlabel.Click
        clearcombos()
    End Sub

    ''' <summary>
    ''' A double click swaps the label for the editable isinbox and gives it focus for typing.
    ''' </summary>
    Private Sub isinlabel_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles isinlabel.DoubleClick
        isinlabel.Visible = False
        isinbox.Visible = True
        isinbox.Focus()
    End Sub

    Private Sub TabControl1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        ' Clicking a tab sends focus back to the game tree.
        TreeView1.Focus()
    End Sub

    Private Sub ManuLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManuLabel.Click
        clearcombos()
    End Sub

    ''' <summary>
    ''' Returns True only when the program's registry key is missing, and it checks no values inside
    ''' the key. With no As clause, the result is an Object holding a Boolean.
    ''' </summary>
    Private Function FirstRun()
        Dim key As RegistryKey

        key = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase")

        If key Is Nothing Then
            FirstRun = True
        Else
            FirstRun = False

        End If
    End Function

    ''' <summary>
    ''' Reads every setting from the form, encodes it as a number and writes it under the program's
    ''' key. createreg True first creates that key. With False, the key must already exist for the
    ''' writes to work.
    ''' </summary>
    Private Sub saveRegSettings(ByVal createreg As Boolean)
        Dim key As RegistryKey
        Dim p1, p2, mac, sfullscreen, sdebug, svsize, svoice, ssourceview, sdisplaystyle, s1024, sscanlines As Long
        Dim music, speed, limiter, [resume] As Long
        Dim dblang As Object
        Dim sortby, sortby2 As Long
        sortby = SortCombo.SelectedIndex
        sortby2 = SortCombo2.SelectedIndex
        dblang = LangCombo.SelectedValue
        ' When no language is selected, the lowest language from the database is stored instead
        ' and also shown in hidden_lang, so the form matches what gets saved.
        If dblang Is DBNull.Value Or dblang Is Nothing Then
            dblang = DataAccess.GetMinLang(targetmdb)
            hidden_lang.Text = CType(dblang, String)
        End If
        ' Only 1024 or 800 is stored, and LoadRegSettings treats any value other than 800 as 1024.
        If Radio1024.Checked Then
            s1024 = 1024
        Else
            s1024 = 800
        End If

        If dis_hier_radio.Checked Then
            sdisplaystyle = 1
        Else
            sdisplaystyle = 0
        End If
        If G7000_RESUME.Checked Then
            [resume] = 1
        Else
            [resume] = 0
        End If

        If G7000_DEBUG.Checked Then
            sdebug = 1
        Else
            sdebug = 0
        End If

        If all_games_radio.Checked Then
            ssourceview = 0
        Else
            ssourceview = 1
        End If

        If G7000_LIMIT.Checked Then
            limiter = 1
        Else
            limiter = 0
        End If

        If G7000_FullScreen.Checked Then
            sfullscreen = 1
        Else
            sfullscreen = 0
        End If

        svsize = G7000_WSize.Value
        speed = G7000_SPEED.Value
        If G7000_ScanLines.Checked Then
            sscanlines = 1
        Else
            sscanlines = 0
        End If

        ' The codes 0 to 3 match the Select Case in LoadRegSettings and the keyword order in
        ' startgame.
        If G7000_BIOS7000.Checked Then
            mac = 0
        ElseIf G7000_BIOS7400.Checked Then
            mac = 1
        ElseIf G7000_BIOSJOPAC.Checked Then
            mac = 2
        ElseIf G7000_BIOSC52.Checked Then
            mac = 3
        End If

        ' Stored player codes run 0 to 3, while startgame writes 1 to 3 or a key list. For
        ' example, P1_Joy is stored as 2 but written to the config as "s2=3".
        If P1_Right.Checked Then
            p1 = 0
        ElseIf P1_Left.Checked = True Then
            p1 = 1
        ElseIf P1_Joy.Checked Then
            p1 = 2
        ElseIf P1_User.Checked Then
            p1 = 3
        End If

        If P2_Right.Checked Then
            p2 = 0
        ElseIf P2_Left.Checked = True Then
            p2 = 1
        ElseIf P2_Joy.Checked Then
            p2 = 2
        ElseIf P2_User.Checked Then
            p2 = 3
        End If
        svoice = G7000_VVolume.Value
        music = G7000_Volume.Value
        If createreg Then
            ' Software is opened writable to add the subkey. CreateSubKey also succeeds if the
            ' subkey already exists.
            key = Registry.CurrentUser.OpenSubKey("Software", True)
            key.CreateSubKey("TheVideopacBase")
        End If

        ' The key is reopened writable, and every setting is written on each save, overwriting any
        ' earlier values.
        key = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase", True)
        key.SetValue("MachineType", mac)
        key.SetValue("Player1", p1)
        key.SetValue("Player2", p2)
        key.SetValue("Music", music)

        key.SetValue("Voice", svoice)
        key.SetValue("WindowSize", svsize)

        key.SetValue("FullScreen", sfullscreen)
        key.SetValue("ScanLines", sscanlines)

        ' ShotType stores the index, not the text, so the order of the items in ShotFileType must
        ' stay the same for a load to restore the same choice.
        key.SetValue("ShotType", ShotFileType.SelectedIndex)
        key.SetValue("DEBUG", sdebug)
        key.SetValue("Sorting", sortby)
        key.SetValue("Limiter", limiter)
        key.SetValue("Speed", speed)
        key.SetValue("VIEW", ssourceview)
        key.SetValue("GameLang", dblang)
        key.SetValue("Resume", [resume])
        key.SetValue("DisplayStyle", sdisplaystyle)
        key.SetValue("Sorting2", sortby2)
        key.SetValue("Resolution", s1024)
        key.SetValue("O2EM_Version", o2emversion_box.Text)
        key.Close()
    End Sub

    Private Sub LoadRegSettings()
        Dim p1, p2, mac, sfullscreen, sdebug, svsize, sscanlines, s1024, ssourceview, sdisplaystyle As Long
        Dim saudio, svoice, [resume] As Long
        Dim speed, limiter, lang As Long
        Dim sscreenshottype As Long
        Dim sortby, sortby2 As Long
        Dim key As RegistryKey
        ' The key must exist here. A missing value comes back as Nothing, which converts to 0 in
        ' the Long variables.
        key = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase")
        sscanlines = key.GetValue("ScanLines")
        sfullscreen = key.GetValue("FullScreen")


        svsize = key.GetValue("WindowSize")
        svoice = key.GetValue("Voice")
        saudio = key.GetValue("Music")
        p1 = key.GetValue("Player1")
        p2 = key.GetValue("Player2")
        mac = key.GetValue("MachineType")

        sscreenshottype = key.GetValue("ShotType")
        sdebug = key.GetValue("DEBUG")
        sortby = key.GetValue("Sorting")
        sortby2 = key.GetValue("Sorting2")
        limiter = key.GetValue("Limiter")
        speed = key.GetValue("Speed")
        ssourceview = key.GetValue("VIEW")
        lang = key.GetValue("GameLang")
        [resume] = key.GetValue("Resume")
        sdisplaystyle = key.GetValue("DisplayStyle")
        s1024 = key.GetValue("Resolution")
        o2emversion_box.Text = key.GetValue("O2EM_Version")

        key.Close()
        G7000_Volume.Value = saudio
        G7000_VVolume.Value = svoice
        G7000_WSize.Value = svsize
        G7000_SPEED.Value = speed
        ' Any Resolution other than 800 selects 1024, including the 0 that comes from a missing
        ' value.
        If s1024 = 800 Then
            Radio800.Checked = True
            Radio1024.Checked = False
            ChangeTVBSize(800, False)
        Else
            Radio800.Checked = False
            Radio1024.Checked = True
            ChangeTVBSize(1024, False)
        End If

        If sdisplaystyle = 0 Then
            dis_hier_radio.Checked = False
            dis_flat_radio.Checked = True

        Else
            dis_hier_radio.Checked = True
            dis_flat_radio.Checked = False
        End If

        ' View 0 shows all games and enables EditFavButton. Any other value selects favourites and
        ' disables the button.
        If ssourceview = 0 Then
            all_games_radio.Checked = True
            EditFavButton.Enabled = True
        Else
            fav_radio.Checked = True
            EditFavButton.Enabled = False
        End If

        If sscanlines = 0 Then
            G7000_ScanLines.Checked = False
        Else
            G7000_ScanLines.Checked = True
        End If

        If [resume] = 0 Then
            G7000_RESUME.Checked = False
        Else
            G7000_RESUME.Checked = True
        End If

        If limiter = 0 Then
            G7000_LIMIT.Checked = False
        Else
            G7000_LIMIT.Checked = True
        End If

        If sfullscreen = 0 Then
            G7000_FullScreen.Checked = False
        Else
            G7000_FullScreen.Checked = True
        End If

        If sdebug = 0 Then
            G7000_DEBUG.Checked = False
        Else
            G7000_DEBUG.Checked = True
        End If

        ' A code outside 0 to 3 matches no Case, so the player radios keep their current state.
        Select Case p1
            Case 0
                P1_Right.Checked = True
                P1_Left.Checked = False
                P1_Joy.Checked = False
                P1_User.Checked = False

            Case 1
                P1_Right.Checked = False
                P1_Left.Checked = True
                P1_Joy.Checked = False
                P1_User.Checked = False
            Case 2
                P1_Right.Checked = False
                P1_Left.Checked = False
                P1_Joy.Checked = True
                P1_User.Checked = False
            Case 3
                P1_Right.Checked = False
                P1_Left.Checked = False
                P1_Joy.Checked = False
                P1_User.Checked = True
        End Select

        Select Case p2
            Case 0
                P2_Right.Checked = True
                P2_Left.Checked = False
                P2_Joy.Checked = False
                P2_User.Checked = False

            Case 1
                P2_Right.Checked = False
                P2_Left.Checked = True
                P2_Joy.Checked = False
                P2_User.Checked = False
            Case 2
                P2_Right.Checked = False
                P2_Left.Checked = False
                P2_Joy.Checked = True
                P2_User.Checked = False
            Case 3
                P2_Right.Checked = False
                P2_Left.Checked = False
                P2_Joy.Checked = False
                P2_User.Checked = True
        End Select

        Select Case mac
            Case 0
                G7000_BIOS7000.Checked = True
                G7000_BIOS7400.Checked = False
                G7000_BIOSJOPAC.Checked = False
                G7000_BIOSC52.Checked = False

            Case 1
                G7000_BIOS7000.Checked = False
                G7000_BIOS7400.Checked = True
                G7000_BIOSJOPAC.Checked = False
                G7000_BIOSC52.Checked = False
            Case 2
                G7000_BIOS7000.Checked = False
                G7000_BIOS7400.Checked = False
                G7000_BIOSJOPAC.Checked = True
                G7000_BIOSC52.Checked = False
            Case 3
                G7000_BIOS7000.Checked = False
                G7000_BIOS7400.Checked = False
                G7000_BIOSJOPAC.Checked = False
                G7000_BIOSC52.Checked = True
        End Select

        ' The stored indexes must be valid for the current items in each combo box.
        ShotFileType.SelectedIndex = sscreenshottype
        SortCombo.SelectedIndex = sortby
        SortCombo2.SelectedIndex = sortby2

        'hier auch wieder labeltexte setzen
        SpeedLabel.Text = G7000_SPEED.Value & " %"
        MusicLabel.Text = G7000_Volume.Value & " %"
        VoiceLabel.Text = G7000_VVolume.Value & " %"
        SizeLabel.Text = G7000_WSize.Value
        ' The language is kept as text in hidden_lang. saveRegSettings prefers
        ' LangCombo.SelectedValue and falls back to the database only when that is empty.
        hidden_lang.Text = CType(lang, String)

    End Sub

    ''' <summary>
    ''' Saving on close passes False, so it depends on the key having been created earlier.
    ''' </summary>
    Private Sub MainForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        saveRegSettings(False)

    End Sub

    ''' <summary>
    ''' The button text holds the toggle state. Clicking "BackCover" shows the back cover and
    ''' relabels the button "FrontCover", and the next click reverses both.
    ''' </summary>
    Private Sub BackCoverButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackCoverButton.Click
        Dim Connect As String
        Dim sqlquery As String
        Dim adapter As OleDb.OleDbDataAdapter
        Dim DataSet1 As DataSet
        Dim DataRow As DataRow

        Dim cover As String
        Dim pic_check As System.IO.FileInfo
        Connect = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & targetmdb
        Dim objConnection As New OleDb.OleDbConnection
        objConnection.ConnectionString = Connect

        ' The ID is passed as a parameter converted to Long from the selected node's Tag.
        sqlquery = "Select * from games_Total where ID=?"
        adapter = New OleDb.OleDbDataAdapter(sqlquery, objConnection)
        adapter.SelectCommand.Parameters.Add(New OleDb.OleDbParameter("ID", CType(TreeView1.SelectedNode.Tag, Long)))
        DataSet1 = New DataSet

        ' Fill opens the closed connection for the query and closes it again afterwards.
        adapter.Fill(DataSet1, "games_total")
        If BackCoverButton.Text = "BackCover" Then
            BackCoverButton.Text = "FrontCover"
            For Each DataRow In DataSet1.Tables("games_total").Rows
                ' If more than one row came back, the last one would decide the cover.
                cover = Media_Path.Text & "\" & DataRow.Item("backcover")
            Next DataRow
        Else
            BackCoverButton.Text = "BackCover"
            For Each DataRow In DataSet1.Tables("games_total").Rows
                cover = Media_Path.Text & "\" & DataRow.Item("frontcover")
            Next DataRow
        End If
        ' A cover file that does not exist falls back to no_box.jpg in the media folder.
        pic_check = New System.IO.FileInfo(cover)

        If Not pic_check.Exists Then
            cover = Media_Path.Text & "\" & "no_box.jpg"
        End If

        ' The old image is disposed before it is replaced, because Image.FromFile keeps its file
        ' open until the image is disposed.
        If Not BoxImage1.Image Is Nothing Then
            BoxImage1.Image.Dispose()
        End If
        BoxImage1.Image = Image.FromFile(cover.Replace("\", System.IO.Path.DirectorySeparatorChar))

        objConnection.Close()
        DataSet1 = Nothing
        adapter = Nothing
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        With OpenFileDialog1
            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .Title = "Select an indexcard scan"
            If .ShowDialog = DialogResult.OK Then
                ' Only the file name is stored, and paths are rebuilt from Media_Path, so the
                ' chosen scan must sit in the media folder to be found later.
                DataAccess.UpdateDB(targetmdb, "indexcard", System.IO.Path.GetFileName(.FileName), "games_total", False, "ID", CType(TreeView1.SelectedNode.Tag, String))
            End If
            ' feeddata runs whether the dialog was confirmed or cancelled, so the display is
            ' redrawn either way.
            feeddata(1, CType(TreeView1.SelectedNode.Tag, Long), 0)
        End With

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        With OpenFileDialog1
            .Filter = "jpeg (*.jpg)|*.jpg|gif (*.gif)|*.gif|bmp (*.bmp)|*.bmp"
            .FilterIndex = 1
            .InitialDirectory = Media_Path.Text
            .RestoreDirectory = False

            .Title = "Select a box scan"
            If .ShowDialog = DialogResult.OK Then
                ' As with the index card, only the file name is stored. BackCoverButton later
                ' joins it to Media_Path, and no_box.jpg is shown if the file isn't in that
                ' folder.
                DataAccess.UpdateDB(targetmdb, "frontcover", System.IO.Path.GetFileName(.FileName), "games_total", False, "ID", CType(TreeView1.SelectedNode.Tag, String))
            End If
            feeddata(0, CType(TreeView1.SelectedNode.Tag, Long), 0)
        End With
    End Sub

End Class
