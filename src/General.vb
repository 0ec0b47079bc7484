Module General

    ''' <summary>
    ''' Chosen database path, always set in Main before MainForm runs.
    ''' </summary>
    Public targetmdb As String
    Public MainForm As New MainForm
    Public WhatPlayer As Long

    <STAThread()> _
    Sub Main()
        Dim oFileInfoXls As System.IO.FileInfo
        Dim oFileInfoTvb As System.IO.FileInfo

        Dim mastermdb As String
        mastermdb = System.AppDomain.CurrentDomain.BaseDirectory & "\tvb_master.mdb"

        Dim targettvb As String
        targettvb = System.AppDomain.CurrentDomain.BaseDirectory & "\master.tvb"

        oFileInfoXls = New System.IO.FileInfo(mastermdb)
        oFileInfoTvb = New System.IO.FileInfo(targettvb)

        ' End stops the process here, so the window never opens without a database.
        If Not oFileInfoXls.Exists And Not oFileInfoTvb.Exists Then
            MsgBox("Please ensure that master.tvb exists!", MsgBoxStyle.DefaultButton1, "Master Database not found!")
            End
        End If

        ' When both files exist, tvb_master.mdb wins; master.tvb is used only without it.
        If Not oFileInfoXls.Exists Then
            targetmdb = System.AppDomain.CurrentDomain.BaseDirectory & "master.tvb"
        Else
            targetmdb = System.AppDomain.CurrentDomain.BaseDirectory & "tvb_master.mdb"
        End If

        System.Windows.Forms.Application.Run(MainForm)

    End Sub

    ''' <summary>
    ''' Hands a file or an address to the desktop, which opens it with the program that it
    ''' associates with it. Mono's shell execute never reaches xdg-open, so on Unix that is called
    ''' directly, with the path's backslashes turned into slashes.
    ''' </summary>
    Sub OpenWithDesktop(ByVal target As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", """" & target.Replace("\", "/") & """")
        Else
            Process.Start(target)
        End If
    End Sub

End Module
