Partial Class splash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents progression As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer_progression As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents timer_maj As System.Windows.Forms.Timer
    Friend WithEvents timer_capteur1 As System.Windows.Forms.Timer
    Friend WithEvents timer_capteur2 As System.Windows.Forms.Timer
    Friend WithEvents timer_capteur3 As System.Windows.Forms.Timer
    Friend WithEvents timer_capteur4 As System.Windows.Forms.Timer
    Friend WithEvents timer_capteur5 As System.Windows.Forms.Timer
    Friend WithEvents timer_watchaction As System.Windows.Forms.Timer

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(splash))
        Me.progression = New System.Windows.Forms.ProgressBar
        Me.Timer_progression = New System.Windows.Forms.Timer(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.timer_maj = New System.Windows.Forms.Timer(Me.components)
        Me.timer_capteur1 = New System.Windows.Forms.Timer(Me.components)
        Me.timer_capteur2 = New System.Windows.Forms.Timer(Me.components)
        Me.timer_capteur3 = New System.Windows.Forms.Timer(Me.components)
        Me.timer_capteur4 = New System.Windows.Forms.Timer(Me.components)
        Me.timer_capteur5 = New System.Windows.Forms.Timer(Me.components)
        Me.timer_watchaction = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'progression
        '
        Me.progression.Cursor = System.Windows.Forms.Cursors.Cross
        Me.progression.Location = New System.Drawing.Point(24, 168)
        Me.progression.Name = "progression"
        Me.progression.Size = New System.Drawing.Size(248, 8)
        Me.progression.Step = 5
        Me.progression.TabIndex = 0
        '
        'Timer_progression
        '
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(128, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 1
        '
        'splash
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Red
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(300, 200)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.progression)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(300, 200)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.Name = "splash"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Web'domotic"
        Me.ResumeLayout(False)

    End Sub

End Class
