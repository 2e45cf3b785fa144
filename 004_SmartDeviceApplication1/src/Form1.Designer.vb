Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Size = New System.Drawing.Size(224, 16)
        Me.Label1.Text = "Relevés et tâches"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 32)
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.Text = "Capteur :"
        '
        'ComboBox1
        '
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.ComboBox1.Location = New System.Drawing.Point(64, 28)
        Me.ComboBox1.Size = New System.Drawing.Size(48, 21)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(120, 32)
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.Text = "de :"
        '
        'ComboBox2
        '
        Me.ComboBox2.Items.AddRange(New Object() {"aujourd'hui", "semaine", "mois"})
        Me.ComboBox2.Location = New System.Drawing.Point(144, 28)
        Me.ComboBox2.Size = New System.Drawing.Size(88, 21)
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 56)
        Me.Button1.Size = New System.Drawing.Size(104, 24)
        Me.Button1.Text = "Relevés"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(128, 56)
        Me.Button2.Size = New System.Drawing.Size(104, 24)
        Me.Button2.Text = "Tâches à faire"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 88)
        Me.Label4.Size = New System.Drawing.Size(224, 16)
        '
        'DataGrid1
        '
        Me.DataGrid1.Location = New System.Drawing.Point(8, 104)
        Me.DataGrid1.Size = New System.Drawing.Size(224, 136)
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Ajouter une tâche"
        '
        'Form1
        '
        Me.ClientSize = New System.Drawing.Size(240, 247)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.MainMenu1
        Me.Text = "WebDomotic"

    End Sub

End Class
