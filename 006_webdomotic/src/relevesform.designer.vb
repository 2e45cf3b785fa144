<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class relevesform
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Me.Hide()
    End Sub
        Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
        Friend WithEvents opt_aujourdhui As System.Windows.Forms.RadioButton
        Friend WithEvents opt_semaine As System.Windows.Forms.RadioButton
        Friend WithEvents opt_mois As System.Windows.Forms.RadioButton
        Friend WithEvents opt_jours As System.Windows.Forms.RadioButton
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents comboresolution As System.Windows.Forms.ComboBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents btn_generer As System.Windows.Forms.Button
        Friend WithEvents grid1 As System.Windows.Forms.DataGrid
        Friend WithEvents nbjours As System.Windows.Forms.NumericUpDown
    Friend WithEvents opt_capteur5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_capteur4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_capteur3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_capteur2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_capteur1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_tous As System.Windows.Forms.RadioButton
    'REQUIRED BY THE WINDOWS FORM DESIGNER
    Private components As System.ComponentModel.IContainer

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT MAY BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.GroupBox1 = New System.Windows.Forms.GroupBox
            Me.opt_capteur5 = New System.Windows.Forms.RadioButton
            Me.opt_capteur4 = New System.Windows.Forms.RadioButton
            Me.opt_capteur3 = New System.Windows.Forms.RadioButton
            Me.opt_capteur2 = New System.Windows.Forms.RadioButton
            Me.opt_capteur1 = New System.Windows.Forms.RadioButton
            Me.GroupBox2 = New System.Windows.Forms.GroupBox
            Me.grid1 = New System.Windows.Forms.DataGrid
            Me.GroupBox4 = New System.Windows.Forms.GroupBox
            Me.opt_tous = New System.Windows.Forms.RadioButton
            Me.nbjours = New System.Windows.Forms.NumericUpDown
            Me.btn_generer = New System.Windows.Forms.Button
            Me.Label2 = New System.Windows.Forms.Label
            Me.comboresolution = New System.Windows.Forms.ComboBox
            Me.Label1 = New System.Windows.Forms.Label
            Me.opt_jours = New System.Windows.Forms.RadioButton
            Me.opt_mois = New System.Windows.Forms.RadioButton
            Me.opt_semaine = New System.Windows.Forms.RadioButton
            Me.opt_aujourdhui = New System.Windows.Forms.RadioButton
            Me.GroupBox1.SuspendLayout()
            Me.GroupBox2.SuspendLayout()
            CType(Me.grid1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupBox4.SuspendLayout()
            CType(Me.nbjours, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'GroupBox1
            '
            Me.GroupBox1.Controls.Add(Me.opt_capteur5)
            Me.GroupBox1.Controls.Add(Me.opt_capteur4)
            Me.GroupBox1.Controls.Add(Me.opt_capteur3)
            Me.GroupBox1.Controls.Add(Me.opt_capteur2)
            Me.GroupBox1.Controls.Add(Me.opt_capteur1)
            Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
            Me.GroupBox1.Name = "GroupBox1"
            Me.GroupBox1.Size = New System.Drawing.Size(168, 136)
            Me.GroupBox1.TabIndex = 2
            Me.GroupBox1.TabStop = False
            Me.GroupBox1.Text = "Capteurs"
            '
            'opt_capteur5
            '
            Me.opt_capteur5.Location = New System.Drawing.Point(16, 112)
            Me.opt_capteur5.Name = "opt_capteur5"
            Me.opt_capteur5.Size = New System.Drawing.Size(144, 16)
            Me.opt_capteur5.TabIndex = 4
            Me.opt_capteur5.Text = "RadioButton5"
            '
            'opt_capteur4
            '
            Me.opt_capteur4.Location = New System.Drawing.Point(16, 88)
            Me.opt_capteur4.Name = "opt_capteur4"
            Me.opt_capteur4.Size = New System.Drawing.Size(144, 16)
            Me.opt_capteur4.TabIndex = 3
            Me.opt_capteur4.Text = "RadioButton4"
            '
            'opt_capteur3
            '
            Me.opt_capteur3.Location = New System.Drawing.Point(16, 64)
            Me.opt_capteur3.Name = "opt_capteur3"
            Me.opt_capteur3.Size = New System.Drawing.Size(144, 16)
            Me.opt_capteur3.TabIndex = 2
            Me.opt_capteur3.Text = "RadioButton3"
            '
            'opt_capteur2
            '
            Me.opt_capteur2.Location = New System.Drawing.Point(16, 40)
            Me.opt_capteur2.Name = "opt_capteur2"
            Me.opt_capteur2.Size = New System.Drawing.Size(144, 16)
            Me.opt_capteur2.TabIndex = 1
            Me.opt_capteur2.Text = "RadioButton2"
            '
            'opt_capteur1
            '
            Me.opt_capteur1.Location = New System.Drawing.Point(16, 16)
            Me.opt_capteur1.Name = "opt_capteur1"
            Me.opt_capteur1.Size = New System.Drawing.Size(144, 16)
            Me.opt_capteur1.TabIndex = 0
            Me.opt_capteur1.Text = "RadioButton1"
            '
            'GroupBox2
            '
            Me.GroupBox2.Controls.Add(Me.grid1)
            Me.GroupBox2.Location = New System.Drawing.Point(184, 8)
            Me.GroupBox2.Name = "GroupBox2"
            Me.GroupBox2.Size = New System.Drawing.Size(344, 408)
            Me.GroupBox2.TabIndex = 3
            Me.GroupBox2.TabStop = False
            Me.GroupBox2.Text = "Relevés"
            '
            'grid1
            '
            Me.grid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.grid1.CaptionText = "listing des relevés :"
            Me.grid1.DataMember = ""
            Me.grid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
            Me.grid1.Location = New System.Drawing.Point(8, 16)
            Me.grid1.Name = "grid1"
            Me.grid1.ReadOnly = True
            Me.grid1.RowHeadersVisible = False
            Me.grid1.Size = New System.Drawing.Size(328, 384)
            Me.grid1.TabIndex = 0
            '
            'GroupBox4
            '
            Me.GroupBox4.Controls.Add(Me.opt_tous)
            Me.GroupBox4.Controls.Add(Me.nbjours)
            Me.GroupBox4.Controls.Add(Me.btn_generer)
            Me.GroupBox4.Controls.Add(Me.Label2)
            Me.GroupBox4.Controls.Add(Me.comboresolution)
            Me.GroupBox4.Controls.Add(Me.Label1)
            Me.GroupBox4.Controls.Add(Me.opt_jours)
            Me.GroupBox4.Controls.Add(Me.opt_mois)
            Me.GroupBox4.Controls.Add(Me.opt_semaine)
            Me.GroupBox4.Controls.Add(Me.opt_aujourdhui)
            Me.GroupBox4.Location = New System.Drawing.Point(8, 152)
            Me.GroupBox4.Name = "GroupBox4"
            Me.GroupBox4.Size = New System.Drawing.Size(168, 264)
            Me.GroupBox4.TabIndex = 5
            Me.GroupBox4.TabStop = False
            Me.GroupBox4.Text = "Création de graphique"
            '
            'opt_tous
            '
            Me.opt_tous.Location = New System.Drawing.Point(8, 120)
            Me.opt_tous.Name = "opt_tous"
            Me.opt_tous.Size = New System.Drawing.Size(144, 16)
            Me.opt_tous.TabIndex = 10
            Me.opt_tous.Text = "Tous"
            '
            'nbjours
            '
            Me.nbjours.Location = New System.Drawing.Point(48, 96)
            Me.nbjours.Name = "nbjours"
            Me.nbjours.Size = New System.Drawing.Size(32, 20)
            Me.nbjours.TabIndex = 9
            '
            'btn_generer
            '
            Me.btn_generer.Location = New System.Drawing.Point(8, 224)
            Me.btn_generer.Name = "btn_generer"
            Me.btn_generer.Size = New System.Drawing.Size(144, 24)
            Me.btn_generer.TabIndex = 8
            Me.btn_generer.Text = "Générer"
            '
            'Label2
            '
            Me.Label2.Location = New System.Drawing.Point(8, 168)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(120, 16)
            Me.Label2.TabIndex = 7
            Me.Label2.Text = "Résolution :"
            '
            'comboresolution
            '
            Me.comboresolution.DisplayMember = "320*240"
            Me.comboresolution.Location = New System.Drawing.Point(8, 192)
            Me.comboresolution.Name = "comboresolution"
            Me.comboresolution.Size = New System.Drawing.Size(144, 21)
            Me.comboresolution.TabIndex = 6
            Me.comboresolution.Text = "320*240"
            '
            'Label1
            '
            Me.Label1.Location = New System.Drawing.Point(80, 96)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(80, 16)
            Me.Label1.TabIndex = 5
            Me.Label1.Text = "derniers jours"
            '
            'opt_jours
            '
            Me.opt_jours.Location = New System.Drawing.Point(8, 96)
            Me.opt_jours.Name = "opt_jours"
            Me.opt_jours.Size = New System.Drawing.Size(40, 16)
            Me.opt_jours.TabIndex = 3
            Me.opt_jours.Text = "Les"
            '
            'opt_mois
            '
            Me.opt_mois.Location = New System.Drawing.Point(8, 72)
            Me.opt_mois.Name = "opt_mois"
            Me.opt_mois.Size = New System.Drawing.Size(144, 16)
            Me.opt_mois.TabIndex = 2
            Me.opt_mois.Text = "Depuis le début du mois"
            '
            'opt_semaine
            '
            Me.opt_semaine.Location = New System.Drawing.Point(8, 48)
            Me.opt_semaine.Name = "opt_semaine"
            Me.opt_semaine.Size = New System.Drawing.Size(120, 16)
            Me.opt_semaine.TabIndex = 1
            Me.opt_semaine.Text = "dernière semaine"
            '
            'opt_aujourdhui
            '
            Me.opt_aujourdhui.Location = New System.Drawing.Point(8, 24)
            Me.opt_aujourdhui.Name = "opt_aujourdhui"
            Me.opt_aujourdhui.Size = New System.Drawing.Size(88, 16)
            Me.opt_aujourdhui.TabIndex = 0
            Me.opt_aujourdhui.Text = "aujourd'hui"
            '
            'relevesform
            '
            Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
            Me.ClientSize = New System.Drawing.Size(536, 421)
            Me.Controls.Add(Me.GroupBox4)
            Me.Controls.Add(Me.GroupBox2)
            Me.Controls.Add(Me.GroupBox1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.Name = "relevesform"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            Me.Text = "Relevés"
            Me.GroupBox1.ResumeLayout(False)
            Me.GroupBox2.ResumeLayout(False)
            CType(Me.grid1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupBox4.ResumeLayout(False)
            CType(Me.nbjours, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        End Sub

End Class
