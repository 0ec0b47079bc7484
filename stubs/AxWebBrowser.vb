' Stand-in for the Internet Explorer ActiveX control (AxSHDocVw.AxWebBrowser). The browser is a
' renderer and is not rebuilt here: this control takes what the designer sets, and Navigate only
' keeps the address in LocationURL and shows it as the control's text.
Namespace Global.AxSHDocVw

    Public Class AxWebBrowser
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Public Property ContainingControl As System.Windows.Forms.ContainerControl
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property LocationURL As String = ""

        Public Sub Navigate(ByVal URL As String)
            LocationURL = URL
            Text = URL
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
