Partial Class configuration

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing Then Hide()
    End Sub

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabctl As System.Windows.Forms.TabControl
    Private WithEvents bouton1cadre3onglet2 As System.Windows.Forms.Button             'bouton
    Private WithEvents bouton1cadre2onglet3 As System.Windows.Forms.Button    'bouton
    Private WithEvents bouton1cadre1onglet3 As System.Windows.Forms.Button    'bouton
    Private WithEvents bouton1cadre5onglet2 As System.Windows.Forms.Button             'bouton
    Private WithEvents bouton1onglet4 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabctl = New System.Windows.Forms.TabControl
        Me.SuspendLayout()
        '
        'tabctl
        '
        Me.tabctl.Location = New System.Drawing.Point(0, 0)
        Me.tabctl.Name = "tabctl"
        Me.tabctl.SelectedIndex = 0
        Me.tabctl.Size = New System.Drawing.Size(545, 528)
        Me.tabctl.TabIndex = 0
        '
        'configuration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(546, 530)
        Me.Controls.Add(Me.tabctl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(552, 555)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(552, 555)
        Me.Name = "configuration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration Web'Domotic"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
