' Stand-in for the O2EM emulator, a host program that is not rebuilt here. Started in its folder
' with a ROM path, as the catalogue starts it, it opens a window that shows the ROM it was given
' and the lines of the o2em_def.cfg in its working folder, and ends when the window is closed.
Module O2em

    Sub Main(ByVal args As String())
        Dim cfg As String = Path.Combine(Environment.CurrentDirectory, "o2em_def.cfg")
        Dim lines As String() = If(File.Exists(cfg), File.ReadAllLines(cfg), {"(no o2em_def.cfg in " & Environment.CurrentDirectory & ")"})
        Dim view As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Vertical}
        view.Lines = {"ROM: " & String.Join(" ", args), "", "o2em_def.cfg:"}.Concat(lines).ToArray()
        Dim window As New Form With {.Text = "O2EM", .Width = 480, .Height = 360}
        window.Controls.Add(view)
        Application.Run(window)
    End Sub

End Module
