Option Strict On
Option Explicit On 

Imports System.Threading
Imports BibInterfaceSerie
Imports BiblioBase

''' <summary>
''' Startup form. It fills the progress bar, then builds the tray menu and icon, starts the timers
''' and hides itself.
''' </summary>
Public Class splash

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Friend WithEvents menuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents notifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents mnu_config As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_separator As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_derniersreleves As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_planification As System.Windows.Forms.MenuItem
    Friend WithEvents mnu_aide As System.Windows.Forms.MenuItem
    Private contextMenu1 As ContextMenu
    'La carte relais, ouverte sur le port COM de la maison
    Friend carte As CarteSerie
    ''' <summary>
    ''' Configuration du timer et lancement de la barre de progression
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'configuration du timer
        timer_maj.Interval = 60000
        ' Intervals are in milliseconds. 1000000 is about 16 min 40 s per sensor read, 60000 is 1
        ' min and 30000 is 30 s.
        timer_capteur1.Interval = 1000000
        timer_capteur2.Interval = 1000000
        timer_capteur3.Interval = 1000000
        timer_capteur4.Interval = 1000000
        timer_capteur5.Interval = 1000000
        timer_watchaction.Interval = 30000
        Label1.Text = Application.ProductVersion
        ' Timer_progression has no interval set, so it uses the default 100 ms. Twenty ticks of +5
        ' take the bar from 0 to 100, and the next tick runs the setup.
        Timer_progression.Enabled = True
        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Gestion du chargement 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub Timer_progression_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_progression.Tick
        ' Stop le timer
        Timer_progression.Stop()

        ' Test de progression
        If progression.Value = 100 Then
            ' Initialise le formulaire
            Me.components = New System.ComponentModel.Container
            ' This replaces the container created in InitializeComponent. From now on the form's
            ' Dispose only disposes the tray icon's container.
            Me.contextMenu1 = New System.Windows.Forms.ContextMenu
            Me.menuItem1 = New System.Windows.Forms.MenuItem
            Me.mnu_config = New System.Windows.Forms.MenuItem
            Me.mnu_separator = New System.Windows.Forms.MenuItem
            Me.mnu_derniersreleves = New System.Windows.Forms.MenuItem
            Me.mnu_planification = New System.Windows.Forms.MenuItem
            Me.mnu_aide = New System.Windows.Forms.MenuItem

            ' Setting Index below moves each item within the menu. The final order is Aide, Tâches
            ' planifiées, Relevés, Configuration, separator, Quitter.
            Me.contextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.menuItem1, Me.mnu_config, Me.mnu_separator, Me.mnu_derniersreleves, Me.mnu_planification, Me.mnu_aide})
            '
            'mnu_aide
            '
            Me.mnu_aide.Text = "Aide"
            Me.mnu_aide.Index = 0
            '
            'mnu_planification
            '
            Me.mnu_planification.Text = "Tâches planifiées"
            Me.mnu_planification.Index = 1
            '
            'mnu_derniersreleves
            '
            Me.mnu_derniersreleves.Text = "Relevés"
            Me.mnu_derniersreleves.Index = 2
            '
            'mnu_config
            '
            Me.mnu_config.Index = 3
            Me.mnu_config.Text = "Configuration"
            '
            'mnu_separator
            '
            Me.mnu_separator.Index = 4
            ' A text of "-" draws a separator line.
            Me.mnu_separator.Text = "-"
            '
            'menuItem1
            '
            Me.menuItem1.Index = 5
            Me.menuItem1.Text = "Quitter"

            ' Initialise le système de notification
            notifyIcon1 = New NotifyIcon(Me.components)
            ' This path is relative to the current working directory. A missing file throws and
            ' stops the setup.
            notifyIcon1.Icon = New Icon("gfx/maison.ico")
            notifyIcon1.ContextMenu = contextMenu1
            notifyIcon1.Text = "WebDomotic"
            notifyIcon1.Visible = True

            '***************************************************************************
            'Mise à jour dans la base
            '***************************************************************************
            maj()
            carte = New CarteSerie(maison.NumPortCom)

            'lancement des timers
            timer_capteur1.Start()
            timer_capteur2.Start()
            timer_capteur3.Start()
            timer_capteur4.Start()
            timer_capteur5.Start()
            timer_maj.Start()
            timer_watchaction.Start()

            ' The tick timer is not restarted on this branch, so the setup runs only once. Only
            ' the tray icon remains visible.
            Me.Hide()

        Else
            ' Incrémente la barre de progression
            progression.Value = progression.Value + 5

            ' Démarre le timer
            Timer_progression.Start()
        End If


    End Sub

    ''' <summary>
    ''' Bouton quitter
    ''' </summary>
    Private Sub menuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuItem1.Click
        ' End then stops the process at once, without raising form closing events. The icon is
        ' disposed first: under Mono its finalizer would otherwise hang the exit.
        notifyIcon1.Dispose()
        notifyIcon1 = Nothing
        End
    End Sub

    ''' <summary>
    ''' Bouton config
    ''' </summary>
    Private Sub mnu_config_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_config.Click
        config.Show()
    End Sub

    ''' <summary>
    ''' Bouton derniers relevés
    ''' </summary>
    Private Sub mnu_derniersreleves_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_derniersreleves.Click

        releves.Show()
    End Sub

    ''' <summary>
    ''' Affichage de la fenêtre modulable au doubleclic de l'icone de fenêtre
    ''' </summary>
    Private Sub notifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles notifyIcon1.DoubleClick

        ' Double-clicking the icon does the same as the "Relevés" menu item.
        releves.Show()

    End Sub

    ''' <summary>
    ''' bouton tache planifiées
    ''' </summary>
    ''' 
    Private Sub mnu_planification_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_planification.Click
        tachesplan.Show()
    End Sub

    ''' <summary>
    ''' Bouton aide
    ''' </summary>
    Private Sub mnu_aide_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_aide.Click

        ' A new help window is created on every click, so several can be open at once.
        Dim frmAide As New aide
        frmAide.Show()
    End Sub

    ''' <summary>
    ''' Relevé d'un capteur sur la carte : les sondes de température (capteurs 1 à 3) sur la voie
    ''' analogique 1, les sondes de lumière (capteurs 4 et 5) sur la voie 2
    ''' </summary>
    Private Sub timer_capteur_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer_capteur1.Tick, timer_capteur2.Tick, timer_capteur3.Tick, timer_capteur4.Tick, timer_capteur5.Tick
        Dim numero As Integer = Array.IndexOf(New Object() {timer_capteur1, timer_capteur2, timer_capteur3, timer_capteur4, timer_capteur5}, sender) + 1
        Dim infos As InfosCarte = carte.Infos()
        Dim valeur As Integer = infos.ValeurAnalogique1
        If numero > 3 Then valeur = infos.ValeurAnalogique2
        Dim releve As New Releve
        releve.AjouterReleve(valeur.ToString, Now.ToString, numero)
    End Sub

    ''' <summary>
    ''' Exécution des tâches planifiées arrivées à échéance : impulsion sur le relais (durée du relais
    ''' en secondes), puis la tâche est marquée faite. Une tâche sans relais (0) reste à faire
    ''' </summary>
    Private Sub timer_watchaction_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer_watchaction.Tick
        Dim action As New BiblioBase.Action
        'date, relais, numéro de chaque tâche à faire
        Dim afaire(,) As String = action.ActionsNonFaites()
        For i As Integer = 0 To afaire.GetUpperBound(0)
            Dim relais As Integer = CInt(afaire(i, 1))
            If CDate(afaire(i, 0)) <= Now AndAlso relais > 0 Then
                carte.OuvrirRelais(relais)
                Thread.Sleep(CInt(New Relai(relais).Timing) * 1000)
                carte.FermerRelais(relais)
                action.MettreActionFaite(CInt(afaire(i, 2)))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rechargement de la configuration, puis la période de relevé de chaque capteur (en minutes)
    ''' </summary>
    Private Sub timer_maj_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timer_maj.Tick
        maj()
        timer_capteur1.Interval = CInt(capteur1.Timing) * 60000
        timer_capteur2.Interval = CInt(capteur2.Timing) * 60000
        timer_capteur3.Interval = CInt(capteur3.Timing) * 60000
        timer_capteur4.Interval = CInt(capteur4.Timing) * 60000
        timer_capteur5.Interval = CInt(capteur5.Timing) * 60000
    End Sub

End Class
