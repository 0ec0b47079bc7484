Partial Class Player1
Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ActKey0 As System.Windows.Forms.Label
    Friend WithEvents ActKey1 As System.Windows.Forms.Label
    Friend WithEvents ActKey2 As System.Windows.Forms.Label
    Friend WithEvents ActKey3 As System.Windows.Forms.Label
    Friend WithEvents ActKey4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'REMARQUE: la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Player1))
        Me.ActKey0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ActKey1 = New System.Windows.Forms.Label
        Me.ActKey2 = New System.Windows.Forms.Label
        Me.ActKey3 = New System.Windows.Forms.Label
        Me.ActKey4 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'ActKey0
        '
        Me.ActKey0.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActKey0.Location = New System.Drawing.Point(184, 56)
        Me.ActKey0.Name = "ActKey0"
        Me.ActKey0.Size = New System.Drawing.Size(96, 24)
        Me.ActKey0.TabIndex = 0
        Me.ActKey0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(184, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 32)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "UP"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(184, 328)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 32)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "DOWN"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(24, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 32)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "LEFT"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(344, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 32)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "RIGHT"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(24, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 32)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "FIRE"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ActKey1
        '
        Me.ActKey1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActKey1.Location = New System.Drawing.Point(184, 368)
        Me.ActKey1.Name = "ActKey1"
        Me.ActKey1.Size = New System.Drawing.Size(96, 24)
        Me.ActKey1.TabIndex = 6
        Me.ActKey1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ActKey2
        '
        Me.ActKey2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActKey2.Location = New System.Drawing.Point(24, 216)
        Me.ActKey2.Name = "ActKey2"
        Me.ActKey2.Size = New System.Drawing.Size(96, 24)
        Me.ActKey2.TabIndex = 7
        Me.ActKey2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ActKey3
        '
        Me.ActKey3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActKey3.ForeColor = System.Drawing.Color.Black
        Me.ActKey3.Location = New System.Drawing.Point(344, 216)
        Me.ActKey3.Name = "ActKey3"
        Me.ActKey3.Size = New System.Drawing.Size(96, 24)
        Me.ActKey3.TabIndex = 8
        Me.ActKey3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ActKey4
        '
        Me.ActKey4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ActKey4.Location = New System.Drawing.Point(24, 56)
        Me.ActKey4.Name = "ActKey4"
        Me.ActKey4.Size = New System.Drawing.Size(96, 24)
        Me.ActKey4.TabIndex = 9
        Me.ActKey4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(136, 88)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(191, 230)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'Player1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(450, 400)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ActKey4)
        Me.Controls.Add(Me.ActKey3)
        Me.Controls.Add(Me.ActKey2)
        Me.Controls.Add(Me.ActKey1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ActKey0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "Player1"
        Me.ShowInTaskbar = False
        Me.Text = "Define Keys for Player 1"
        Me.ResumeLayout(False)

    End Sub

End Class
