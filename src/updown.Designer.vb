<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class updown
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.textbox = New System.Windows.Forms.TextBox()
        Me.up = New System.Windows.Forms.PictureBox()
        Me.down = New System.Windows.Forms.PictureBox()
        Me.ud_timer = New System.Windows.Forms.Timer(Me.components)
        Me.lbl = New System.Windows.Forms.Label()
        CType(Me.up, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.down, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'textbox
        '
        Me.textbox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.textbox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox.Location = New System.Drawing.Point(190, 0)
        Me.textbox.Margin = New System.Windows.Forms.Padding(4)
        Me.textbox.Name = "textbox"
        Me.textbox.Size = New System.Drawing.Size(80, 21)
        Me.textbox.TabIndex = 0
        Me.textbox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'up
        '
        Me.up.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.up.Location = New System.Drawing.Point(271, 0)
        Me.up.Name = "up"
        Me.up.Size = New System.Drawing.Size(19, 10)
        Me.up.TabIndex = 1
        Me.up.TabStop = False
        '
        'down
        '
        Me.down.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.down.Location = New System.Drawing.Point(271, 10)
        Me.down.Name = "down"
        Me.down.Size = New System.Drawing.Size(19, 10)
        Me.down.TabIndex = 2
        Me.down.TabStop = False
        '
        'ud_timer
        '
        Me.ud_timer.Interval = 250
        '
        'lbl
        '
        Me.lbl.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl.ForeColor = System.Drawing.Color.Black
        Me.lbl.Location = New System.Drawing.Point(0, 0)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(190, 23)
        Me.lbl.TabIndex = 3
        Me.lbl.Text = "lbl"
        Me.lbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'updown
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.down)
        Me.Controls.Add(Me.up)
        Me.Controls.Add(Me.textbox)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.Name = "updown"
        Me.Size = New System.Drawing.Size(291, 21)
        CType(Me.up, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.down, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents textbox As System.Windows.Forms.TextBox
    Friend WithEvents up As System.Windows.Forms.PictureBox
    Friend WithEvents down As System.Windows.Forms.PictureBox
    Friend WithEvents ud_timer As System.Windows.Forms.Timer
    Friend WithEvents lbl As System.Windows.Forms.Label

End Class
