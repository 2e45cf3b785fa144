Option Strict Off
Option Explicit On 

Imports System.Data.DataSet
Imports BiblioBase.Action

''' <summary>
''' Scheduled tasks window. DataGrid1 lists pending actions and carries the add and delete menu.
''' DataGrid2 lists actions already done.
''' </summary>
Public Class taches

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' This one Action instance serves every read and delete made by the form.
    ''' </summary>
    Dim tache As New BiblioBase.Action


    Dim donnes As New DataSet
    Dim donnesb As New DataSet

    Public WithEvents menucont As System.Windows.Forms.ContextMenu
    Public WithEvents mnuajout As System.Windows.Forms.MenuItem
    Public WithEvents mnusupp As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Regroupement de toutes les actions à effectuer et des actions déja faites
    ''' <remarks>
    '''         RAZ des données déja en place (si effectué après avoir ouvert le formulaire)
    ''' </remarks>
    ''' </summary>

    Private Sub taches_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'CONTEXT MENU
        menucont = New System.Windows.Forms.ContextMenu
        mnuajout = New System.Windows.Forms.MenuItem
        mnuajout.Text = "Ajouter une tâche"
        ' The items are added in this order, so "Ajouter" comes first and "Supprimer" second.
        mnuajout.Index = 1
        mnusupp = New System.Windows.Forms.MenuItem
        mnusupp.Text = "Supprimer cette tâche"
        mnusupp.Index = 2
        DataGrid1.ContextMenu = menucont
        DataGrid1.ContextMenu.MenuItems.Add(mnuajout)
        DataGrid1.ContextMenu.MenuItems.Add(mnusupp)

        'données des actions deja faites
        donnesb = tache.RecupererActionsFaites()

        'données des actions à faire
        donnes = tache.RecupererActionsNonFaites()

        'renomage des colonnes (uniquement pour l'affichage
        donnesb.Tables(0).Columns(0).ColumnName = "Numero"
        ' Columns are renamed by position, so both queries must return at least four columns in
        ' the order number, name, date, relay. Fewer columns throws here.
        donnesb.Tables(0).Columns(1).ColumnName = "Nom de l'action"
        donnesb.Tables(0).Columns(2).ColumnName = "Date"
        donnesb.Tables(0).Columns(3).ColumnName = "Relai"

        donnes.Tables(0).Columns(0).ColumnName = "Numero"
        donnes.Tables(0).Columns(1).ColumnName = "Nom de l'action"
        donnes.Tables(0).Columns(2).ColumnName = "Date"
        donnes.Tables(0).Columns(3).ColumnName = "Relai"

        'on rempli les 2 grilles
        DataGrid1.DataSource = donnes.Tables(0)
        DataGrid1.ColumnHeadersVisible = True
        DataGrid1.ReadOnly = True
        DataGrid2.DataSource = donnesb.Tables(0)
        'grilles en lecture seule : pas de ligne nouvelle
        donnes.Tables(0).DefaultView.AllowNew = False
        donnesb.Tables(0).DefaultView.AllowNew = False

    End Sub

    ''' <summary>
    ''' Lance le processus d'ajout d'action
    ''' </summary>
    Private Sub mnuajout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuajout.Click
        Dim aj As New ajouttache
        ' Dispose is overridden to call Me.Hide, so this only hides the form and the instance can
        ' be shown again.
        Dispose()
        aj.Show()

    End Sub

    ''' <summary>
    ''' RAZ des données pour la mises à jours des actions lors d'un ajout de nouvelle tâche
    ''' </summary>
    ''' remarque: les données ne sont pas alimententées pour permettre d'avoir dans le formulaire d'ajout,
    ''' la liste des actrions réelles.
    Private Sub taches_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged

        'données des actions deja faites
        donnesb = tache.RecupererActionsFaites()

        'données des actions à faire
        donnes = tache.RecupererActionsNonFaites()

        'renomage des colonnes (uniquement pour l'affichage
        donnesb.Tables(0).Columns(0).ColumnName = "Numero"
        donnesb.Tables(0).Columns(1).ColumnName = "Nom de l'action"
        donnesb.Tables(0).Columns(2).ColumnName = "Date"
        donnesb.Tables(0).Columns(3).ColumnName = "Relai"

        ' VisibleChanged fires on both show and hide, so both lists are queried again each time.
        ' On the first show, Load and this handler each query once.
        donnes.Tables(0).Columns(0).ColumnName = "Numero"
        donnes.Tables(0).Columns(1).ColumnName = "Nom de l'action"
        donnes.Tables(0).Columns(2).ColumnName = "Date"
        donnes.Tables(0).Columns(3).ColumnName = "Relai"

        'on rempli les 2 grilles
        DataGrid1.DataSource = donnes.Tables(0)
        DataGrid2.DataSource = donnesb.Tables(0)
        donnes.Tables(0).DefaultView.AllowNew = False
        donnesb.Tables(0).DefaultView.AllowNew = False

    End Sub

    ''' <summary>
    ''' Suppression d'une tâche
    ''' </summary>
    Private Sub mnusupp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnusupp.Click

        ' Column 0 of the selected pending row is the task number passed to SupprimerAction. The
        ' popup handler disables this item when the grid shows no rows.
        tache.SupprimerAction(CType(DataGrid1.Item(DataGrid1.CurrentRowIndex, 0), Integer))
        tachesplan.Hide()
        tachesplan.Show()

        MsgBox("Tâche supprimée", MsgBoxStyle.Information, "WebDomotic ::Suppression d'une tâche")
    End Sub

    Private Sub menucont_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles menucont.Popup


        ' With no visible rows there is no current row to read, so deleting is turned off.
        If DataGrid1.VisibleRowCount = 0 Then
            mnusupp.Enabled = False
        Else
            mnusupp.Enabled = True
        End If
    End Sub
End Class
