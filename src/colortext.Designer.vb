<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class colortext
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
        Me.scrollbar = New System.Windows.Forms.VScrollBar()
        Me.SuspendLayout()
        '
        'scrollbar
        '
        Me.scrollbar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scrollbar.Location = New System.Drawing.Point(255, 0)
        Me.scrollbar.Name = "scrollbar"
        Me.scrollbar.Size = New System.Drawing.Size(20, 210)
        Me.scrollbar.TabIndex = 0
        '
        'colortext
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.scrollbar)
        Me.Name = "colortext"
        Me.Size = New System.Drawing.Size(275, 210)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scrollbar As System.Windows.Forms.VScrollBar

End Class
