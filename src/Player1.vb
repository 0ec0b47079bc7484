Imports Microsoft.Win32

''' <summary>
''' Records five keys for the player in WhatPlayer, one per key press, in the order up, down, left,
''' right, fire. Each valid key is saved straight away under HKCU\Software\TheVideopacBase as P1_ or
''' P2_ followed by the direction.
''' </summary>
Public Class Player1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Index of the direction being defined: 0 up, 1 down, 2 left, 3 right, 4 fire. It picks both
    ''' the label and the registry value to fill.
    ''' </summary>
    Public key_count As Long
    ''' <summary>
    ''' Holds either "" or "ALTGR". It is used to skip the event that follows an AltGr press.
    ''' </summary>
    Public lastkey As String

    Declare Function GetKeyState Lib "user32.dll" (ByVal nVirtKey As System.Windows.Forms.Keys) As Short
    Declare Function GetAsyncKeyState Lib "user32.dll" (ByVal VKey As Integer) As Integer

    Function AltGrPressed() As Boolean
        ' 32768 is the high bit of the returned state, which is set while the key is down. This is
        ' true only while Ctrl (17) and Alt (18) are both held.
        AltGrPressed = ((GetAsyncKeyState(17) And 32768) = 32768) And ((GetAsyncKeyState(18) And 32768) = 32768)
    End Function

    Private Sub Player1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        key_count = 0
        ' Only players 1 and 2 are handled. For any other value the labels stay empty, and key
        ' presses still advance but save nothing.
        Me.Text = "Define Keys for Player " & WhatPlayer
        Dim RegKey As Microsoft.Win32.RegistryKey
        ' The key must already exist under the current user; OpenSubKey does not create it. A
        ' missing value leaves its label blank.
        RegKey = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase")

        Select Case WhatPlayer
            Case 1
                ActKey0.Text = RegKey.GetValue("P1_UP")
                ActKey1.Text = RegKey.GetValue("P1_DOWN")
                ActKey2.Text = RegKey.GetValue("P1_LEFT")
                ActKey3.Text = RegKey.GetValue("P1_RIGHT")
                ActKey4.Text = RegKey.GetValue("P1_FIRE")
            Case 2
                ActKey0.Text = RegKey.GetValue("P2_UP")
                ActKey1.Text = RegKey.GetValue("P2_DOWN")
                ActKey2.Text = RegKey.GetValue("P2_LEFT")
                ActKey3.Text = RegKey.GetValue("P2_RIGHT")
                ActKey4.Text = RegKey.GetValue("P2_FIRE")
        End Select

        RegKey.Close()
        ' UP gets the border to match key_count = 0. The border always marks the direction that
        ' the next key press will set.
        Label1.BorderStyle = BorderStyle.FixedSingle
        Label2.BorderStyle = BorderStyle.None
        Label3.BorderStyle = BorderStyle.None
        Label4.BorderStyle = BorderStyle.None
        Label5.BorderStyle = BorderStyle.None
        lastkey = ""
    End Sub




    'We are trying hard (!) to determine if the user pressed a key that correspond to a non numeric keys (for instance "tab" or "up arrow" or 
    'simple letters...), situated on the numeric pad or if he simply pressed one of the "classic" number keys (on the qwerty keyboard)
    'as this needs a lot of work, we have to use a lot of tests but for that we use constants values (rather than the Keys enumeration that 
    'Microsoft seems to encourage us to use as we will be able to understand better what is going on with our tests with the code. Finally
    'I am sure that this code is far for being perfect, but it does the job! I used a web and did some testing to get these constants values
    'however some (probably numeric pad keys) still don't respond to my tests (dead keys... for instance, I don't seem to be able to
    'record on my PC the PLUS_PAD key).
    Private Sub Player1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The key is not marked handled, so after this preview it still goes on to normal
        ' processing.
        e.Handled = False
        Dim shift_left, shift_right, control_left, control_right, enter, numeric_pad As Boolean

        shift_left = (GetKeyState(160) And 256) = 256           'shift left
        shift_right = (GetKeyState(161) And 256) = 256          'shift right
        control_left = (GetKeyState(162) And 256) = 256         'control left
        control_right = (GetKeyState(163) And 256) = 256        'control right
        enter = (GetKeyState(13) And 256) = 256                 'enter
        numeric_pad = (GetKeyState(108) And 256) = 256          'numeric pad enter
        Dim s As String

        ' Windows reports AltGr as Ctrl plus Alt, so one AltGr press raises two KeyDown events.
        ' After ALTGR is recorded, the next KeyDown is dropped here and only clears lastkey, so
        ' the second event does not fill the next direction.
        If Not lastkey = "ALTGR" Then
            ' This is tested before the Shift and Ctrl branches, so any key pressed while Ctrl and
            ' Alt are both held is recorded as ALTGR.
            If AltGrPressed = True Then
                s = "ALTGR"
                lastkey = "ALTGR"
            ElseIf e.KeyCode = 16 Then     'shift
                If shift_left Then
                    s = "LSHIFT"
                Else 'shift_right
                    s = "RSHIFT"
                End If
            ElseIf e.KeyCode = 17 Then     'control
                If control_left Then
                    s = "LCONTROL"
                Else 'control_right
                    s = "RCONTROL"
                End If
            Else
                s = e.KeyCode
                If e.KeyCode > 64 And e.KeyCode < 91 Then        'so, we deal with A-Z letters, it's ok, we can directly convert the key
                    ' Key codes 65 to 90 are A to Z, and the enum name is the letter itself.
                    s = e.KeyCode.ToString
                ElseIf e.KeyCode > 47 And e.KeyCode < 58 Then    'numbers
                    ' Keys.D0 to D9 give "D0" to "D9", and dropping the first character leaves the
                    ' digit. For example Keys.D7 gives "D7", then "7".
                    s = e.KeyCode.ToString.Substring(1)
                ElseIf e.KeyCode > 95 And e.KeyCode < 106 Then   'numeric_pad numbers
                    ' Keys.NumPad0 to NumPad9 give "NumPad0" to "NumPad9", and dropping the 6
                    ' characters of "NumPad" leaves the digit. For example NumPad7 gives "7", then
                    ' "7_PAD" below.
                    s = e.KeyCode.ToString.Substring(6)
                    s += "_PAD"
                ElseIf e.KeyCode = 32 Then       'space
                    s = "SPACE"
                ElseIf e.KeyCode = 107 Then      'numeric_pad +
                    s = "PLUS_PAD"
                ElseIf e.KeyCode = 109 Then      'numeric_pad -
                    s = "MINUS_PAD"
                ElseIf e.KeyCode = 220 Then
                    s = "TILDE"
                ElseIf e.KeyCode = 219 Then
                    s = "MINUS"
                ElseIf e.KeyCode = 221 Then
                    s = "EQUALS"
                ElseIf e.KeyCode = 8 Then        'backspace
                    s = "BACKSPACE"
                ElseIf e.KeyCode = 9 Then        'tab
                    s = "TAB"
                ElseIf e.KeyCode = 45 Then       'insert
                    s = "INSERT"
                ElseIf e.KeyCode = 46 Then       'delete
                    s = "DEL"
                ElseIf e.KeyCode = 36 Then       'home
                    s = "HOME"
                ElseIf e.KeyCode = 35 Then       'end
                    s = "END"
                ElseIf e.KeyCode = 33 Then       'page up
                    s = "PGUP"
                ElseIf e.KeyCode = 34 Then       'page down
                    s = "PGDN"
                ElseIf e.KeyCode = 37 Then       'key left
                    s = "LEFT"
                ElseIf e.KeyCode = 38 Then       'key up
                    s = "UP"
                ElseIf e.KeyCode = 39 Then       'key right
                    s = "RIGHT"
                ElseIf e.KeyCode = 40 Then       'key down
                    s = "DOWN"
                ElseIf e.KeyCode = 111 Then       'numeric_pad /
                    s = "SLASH_PAD"
                ElseIf e.KeyCode = 106 Then      'numeric_pad *
                    s = "ASTERISK"
                ElseIf e.KeyCode = 19 Then       'pause
                    s = "PAUSE"
                ElseIf e.KeyCode = 145 Then       'scroll
                    s = "SCRLOCK"
                ElseIf e.KeyCode = 186 Then
                    s = "OPENBRACE"
                ElseIf e.KeyCode = 187 Then
                    s = "CLOSEBRACE"
                ElseIf e.KeyCode = 110 Then      'numeric_pad .
                    s = "DEL_PAD"
                ElseIf e.KeyCode = 192 Then
                    s = "COLON"
                ElseIf e.KeyCode = 222 Then
                    s = "QUOTE"
                ElseIf e.KeyCode = 191 Then
                    s = "BACKSLASH"
                ElseIf e.KeyCode = 226 Then       'other backslash
                    s = "BACKSLASH2"
                ElseIf e.KeyCode = 188 Then      'comma
                    s = "COMMA"
                ElseIf e.KeyCode = 190 Then      'point
                    s = "STOP"
                ElseIf e.KeyCode = 189 Then
                    s = "SLASH"
                ElseIf e.KeyCode = 144 Then      'numlock
                    s = "NUMLOCK"
                ElseIf e.KeyCode = 18 Then       'Alt_left + Alt_right
                    s = "ALT"
                ElseIf e.KeyCode = 91 Then       'windows_left
                    s = "LWIN"
                    Me.Focus() ' so, we don't lose the focus even if we press on the left windows button
                ElseIf e.KeyCode = 92 Then       'windows_right
                    s = "RWIN"
                    Me.Focus() ' so, we don't lose the focus even if we press on the right windows button
                ElseIf e.KeyCode = 93 Then       'menu
                    s = "MENU"
                Else
                    s = "invalid key!"        'unfortunately we cannot capture some few keys, as they are already used by windows
                End If
            End If

            Dim RegKey As Microsoft.Win32.RegistryKey
            ' The key is opened writable because SetValue below needs write access.
            RegKey = Registry.CurrentUser.OpenSubKey("Software\TheVideopacBase", True)
            Select Case WhatPlayer
                Case 1
                    Select Case key_count
                        Case 0
                            ' "invalid key!" is a marker that must match the text set in the Else
                            ' branch above, in all ten places. An invalid key is shown in red but
                            ' never written, so the registry keeps the previous key for that
                            ' direction.
                            If s = "invalid key!" Then
                                ActKey0.ForeColor = Color.Red
                            Else
                                ActKey0.ForeColor = Color.Black
                                RegKey.SetValue("P1_UP", s)
                            End If
                            ActKey0.Text = s
                        Case 1
                            If s = "invalid key!" Then
                                ActKey1.ForeColor = Color.Red
                            Else
                                ActKey1.ForeColor = Color.Black
                                RegKey.SetValue("P1_DOWN", s)
                            End If
                            ActKey1.Text = s
                        Case 2
                            If s = "invalid key!" Then
                                ActKey2.ForeColor = Color.Red
                            Else
                                ActKey2.ForeColor = Color.Black
                                RegKey.SetValue("P1_LEFT", s)
                            End If
                            ActKey2.Text = s
                        Case 3
                            If s = "invalid key!" Then
                                ActKey3.ForeColor = Color.Red
                            Else
                                ActKey3.ForeColor = Color.Black
                                RegKey.SetValue("P1_RIGHT", s)
                            End If
                            ActKey3.Text = s
                        Case 4
                            If s = "invalid key!" Then
                                ActKey4.ForeColor = Color.Red
                            Else
                                ActKey4.ForeColor = Color.Black
                                RegKey.SetValue("P1_FIRE", s)
                            End If
                            ActKey4.Text = s
                    End Select
                Case 2
                    Select Case key_count
                        Case 0
                            If s = "invalid key!" Then
                                ActKey0.ForeColor = Color.Red
                            Else
                                ActKey0.ForeColor = Color.Black
                                RegKey.SetValue("P2_UP", s)
                            End If
                            ActKey0.Text = s
                        Case 1
                            If s = "invalid key!" Then
                                ActKey1.ForeColor = Color.Red
                            Else
                                ActKey1.ForeColor = Color.Black
                                RegKey.SetValue("P2_DOWN", s)
                            End If
                            ActKey1.Text = s
                        Case 2
                            If s = "invalid key!" Then
                                ActKey2.ForeColor = Color.Red
                            Else
                                ActKey2.ForeColor = Color.Black
                                RegKey.SetValue("P2_LEFT", s)
                            End If
                            ActKey2.Text = s
                        Case 3
                            If s = "invalid key!" Then
                                ActKey3.ForeColor = Color.Red
                            Else
                                ActKey3.ForeColor = Color.Black
                                RegKey.SetValue("P2_RIGHT", s)
                            End If
                            ActKey3.Text = s
                        Case 4
                            If s = "invalid key!" Then
                                ActKey4.ForeColor = Color.Red
                            Else
                                ActKey4.ForeColor = Color.Black
                                RegKey.SetValue("P2_FIRE", s)
                            End If
                            ActKey4.Text = s
                    End Select
            End Select
            RegKey.Close()

            ' An invalid key still moves on to the next direction. After FIRE (4) the count goes
            ' back to 0, so a sixth press overwrites UP.
            key_count += 1
            If key_count = 5 Then key_count = 0
            ' Moves the border to the direction now awaited, in the same order as key_count.
            Select Case key_count
                Case 0
                    Label1.BorderStyle = BorderStyle.FixedSingle
                    Label2.BorderStyle = BorderStyle.None
                    Label3.BorderStyle = BorderStyle.None
                    Label4.BorderStyle = BorderStyle.None
                    Label5.BorderStyle = BorderStyle.None
                Case 1
                    Label1.BorderStyle = BorderStyle.None
                    Label2.BorderStyle = BorderStyle.FixedSingle
                    Label3.BorderStyle = BorderStyle.None
                    Label4.BorderStyle = BorderStyle.None
                    Label5.BorderStyle = BorderStyle.None
                Case 2
                    Label1.BorderStyle = BorderStyle.None
                    Label2.BorderStyle = BorderStyle.None
                    Label3.BorderStyle = BorderStyle.FixedSingle
                    Label4.BorderStyle = BorderStyle.None
                    Label5.BorderStyle = BorderStyle.None
                Case 3
                    Label1.BorderStyle = BorderStyle.None
                    Label2.BorderStyle = BorderStyle.None
                    Label3.BorderStyle = BorderStyle.None
                    Label4.BorderStyle = BorderStyle.FixedSingle
                    Label5.BorderStyle = BorderStyle.None
                Case 4
                    Label1.BorderStyle = BorderStyle.None
                    Label2.BorderStyle = BorderStyle.None
                    Label3.BorderStyle = BorderStyle.None
                    Label4.BorderStyle = BorderStyle.None
                    Label5.BorderStyle = BorderStyle.FixedSingle
            End Select
        Else
            lastkey = ""
        End If
    End Sub

End Class
