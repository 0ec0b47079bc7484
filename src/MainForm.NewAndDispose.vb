Imports ADODB

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' The base form is constructed before InitializeComponent adds controls to it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where other managed objects
        ' may already be finalized, so the component list is released only on an explicit Dispose.
        If disposing Then
            ' components stays Nothing if the form never created a container, so it is checked
            ' before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs for both values of disposing so the base form always frees its window handle
        ' and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
