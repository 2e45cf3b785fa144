Partial Class ajouttache
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents heures As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents minutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Relaisbox As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_relais As System.Windows.Forms.ComboBox
    Friend WithEvents btn_valid As System.Windows.Forms.Button
    Friend WithEvents btn_annul As System.Windows.Forms.Button
    Friend WithEvents calendrier As System.Windows.Forms.DateTimePicker
    Friend WithEvents Actionbox As System.Windows.Forms.GroupBox
    Friend WithEvents nom_action As System.Windows.Forms.TextBox
    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.calendrier = New System.Windows.Forms.DateTimePicker()
        Me.cbo_relais = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.minutes = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.heures = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Relaisbox = New System.Windows.Forms.GroupBox()
        Me.btn_valid = New System.Windows.Forms.Button()
        Me.btn_annul = New System.Windows.Forms.Button()
        Me.Actionbox = New System.Windows.Forms.GroupBox()
        Me.nom_action = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.heures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Relaisbox.SuspendLayout()
        Me.Actionbox.SuspendLayout()
        Me.SuspendLayout()
        '
        'calendrier
        '
        Me.calendrier.Location = New System.Drawing.Point(8, 24)
        Me.calendrier.Name = "calendrier"
        Me.calendrier.Size = New System.Drawing.Size(192, 20)
        Me.calendrier.TabIndex = 0
        '
        'cbo_relais
        '
        Me.cbo_relais.Location = New System.Drawing.Point(16, 48)
        Me.cbo_relais.Name = "cbo_relais"
        Me.cbo_relais.Size = New System.Drawing.Size(168, 21)
        Me.cbo_relais.TabIndex = 1
        Me.cbo_relais.Text = "ComboBox1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.minutes)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.heures)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.calendrier)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 104)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Date"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(144, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Minutes"
        '
        'minutes
        '
        Me.minutes.Location = New System.Drawing.Point(104, 64)
        Me.minutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.minutes.Name = "minutes"
        Me.minutes.Size = New System.Drawing.Size(40, 20)
        Me.minutes.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(64, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Heures"
        '
        'heures
        '
        Me.heures.Location = New System.Drawing.Point(24, 64)
        Me.heures.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.heures.Name = "heures"
        Me.heures.Size = New System.Drawing.Size(40, 20)
        Me.heures.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "à"
        '
        'Relaisbox
        '
        Me.Relaisbox.Controls.Add(Me.cbo_relais)
        Me.Relaisbox.Location = New System.Drawing.Point(224, 8)
        Me.Relaisbox.Name = "Relaisbox"
        Me.Relaisbox.Size = New System.Drawing.Size(192, 104)
        Me.Relaisbox.TabIndex = 3
        Me.Relaisbox.TabStop = False
        Me.Relaisbox.Text = "Relai"
        '
        'btn_valid
        '
        Me.btn_valid.Location = New System.Drawing.Point(344, 176)
        Me.btn_valid.Name = "btn_valid"
        Me.btn_valid.Size = New System.Drawing.Size(72, 16)
        Me.btn_valid.TabIndex = 4
        Me.btn_valid.Text = "Valider"
        '
        'btn_annul
        '
        Me.btn_annul.Location = New System.Drawing.Point(8, 176)
        Me.btn_annul.Name = "btn_annul"
        Me.btn_annul.Size = New System.Drawing.Size(72, 16)
        Me.btn_annul.TabIndex = 5
        Me.btn_annul.Text = "Annuler"
        '
        'Actionbox
        '
        Me.Actionbox.Controls.Add(Me.nom_action)
        Me.Actionbox.Location = New System.Drawing.Point(8, 120)
        Me.Actionbox.Name = "Actionbox"
        Me.Actionbox.Size = New System.Drawing.Size(408, 48)
        Me.Actionbox.TabIndex = 6
        Me.Actionbox.TabStop = False
        Me.Actionbox.Text = "Nom de l'action"
        '
        'nom_action
        '
        Me.nom_action.Location = New System.Drawing.Point(8, 16)
        Me.nom_action.Name = "nom_action"
        Me.nom_action.Size = New System.Drawing.Size(392, 20)
        Me.nom_action.TabIndex = 0
        Me.nom_action.Text = ""
        '
        'ajouttache
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(426, 199)
        Me.Controls.Add(Me.Actionbox)
        Me.Controls.Add(Me.btn_annul)
        Me.Controls.Add(Me.btn_valid)
        Me.Controls.Add(Me.Relaisbox)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "ajouttache"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajouter une tache"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.minutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.heures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Relaisbox.ResumeLayout(False)
        Me.Actionbox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
