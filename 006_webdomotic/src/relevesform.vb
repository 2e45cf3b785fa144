' Shows sensor readings for one of five sensors over a chosen period, and on request opens a chart
' of statistics for that sensor and period. Each sensor radio button and period radio button
' reloads grid1 through one of aujourdhui, semaine, mois, jours or tous. Each of these picks a
' start date and asks a Releve object for the "releve" table from that date. btn_generer_Click
' works out the same start date and also a one-letter period code. It stores the resolution,
' sensor name and the result of Releve.Statistiques in shared variables, then shows a graph form.
Imports BiblioBase

Public Class relevesform

    Private Sub relevesform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The item texts double as the keys that btn_generer_Click compares against to set
        ' resolutionx and resolutiony, so a new entry needs a matching pair of checks there.
        comboresolution.Items.Add("320*240")
        comboresolution.Items.Add("640*480")
        comboresolution.Items.Add("800*600")
        comboresolution.Items.Add("1024*768")
        capteur1 = New Capteur(1)
        capteur2 = New Capteur(2)
        capteur3 = New Capteur(3)
        capteur4 = New Capteur(4)
        capteur5 = New Capteur(5)
        opt_capteur1.Text = capteur1.Nom
        opt_capteur2.Text = capteur2.Nom
        opt_capteur3.Text = capteur3.Nom
        opt_capteur4.Text = capteur4.Nom
        opt_capteur5.Text = capteur5.Nom
        ' The sensor is checked before the period so that aujourdhui, which runs when
        ' opt_aujourdhui becomes checked, already finds sensor 1 selected. No period is checked
        ' yet at this point, so the sensor handler loads nothing.
        opt_capteur1.Checked = True
        opt_aujourdhui.Checked = True
    End Sub

    Private Sub btn_generer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_generer.Click
        Dim typejour As Char
        Dim f As New graph
        ' 320 by 240 is the fallback when no resolution is selected; comparing a Nothing
        ' SelectedItem with each string is False, so the defaults stay.
        resolutionx = 320
        resolutiony = 240
        If comboresolution.SelectedItem = "320*240" Then resolutionx = 320
        If comboresolution.SelectedItem = "320*240" Then resolutiony = 240
        If comboresolution.SelectedItem = "640*480" Then resolutionx = 640
        If comboresolution.SelectedItem = "640*480" Then resolutiony = 480
        If comboresolution.SelectedItem = "800*600" Then resolutionx = 800
        If comboresolution.SelectedItem = "800*600" Then resolutiony = 600
        If comboresolution.SelectedItem = "1024*768" Then resolutionx = 1024
        If comboresolution.SelectedItem = "1024*768" Then resolutiony = 768
        Dim numcapteur As Integer
        ' If no sensor button were checked, numcapteur would stay 0 and graphnomcapteur would keep
        ' its previous value.
        If opt_capteur1.Checked Then
            graphnomcapteur = opt_capteur1.Text
            numcapteur = 1
        End If
        If opt_capteur2.Checked Then
            graphnomcapteur = opt_capteur2.Text
            numcapteur = 2
        End If
        If opt_capteur3.Checked Then
            graphnomcapteur = opt_capteur3.Text
            numcapteur = 3
        End If
        If opt_capteur4.Checked Then
            graphnomcapteur = opt_capteur4.Text
            numcapteur = 4
        End If
        If opt_capteur5.Checked Then
            graphnomcapteur = opt_capteur5.Text
            numcapteur = 5
        End If

        Dim t_date As Date
        ' typejour and t_date stay unset when opt_tous is checked, but the button is disabled in
        ' that state, so one of these four branches applies whenever it can be clicked.
        If opt_semaine.Checked Then
            typejour = "S"
            t_date = Now
            t_date = t_date.AddDays(-8)
        End If
        If opt_aujourdhui.Checked Then
            typejour = "A"
            t_date = Now
            t_date = t_date.AddDays(-1)
        End If
        If opt_mois.Checked Then
            typejour = "M"
            t_date = Now.Date


            ' Subtracting Day + 1 from a date on day D always lands two days before the 1st of the
            ' current month. For example, on the 15th, 16 days back gives the day before the last
            ' day of the previous month.
            t_date = t_date.AddDays(-(t_date.Day + 1))
        End If
        If opt_jours.Checked Then
            ' A custom number of days uses the same code "A" as today; only the start date
            ' differs.
            typejour = "A"
            t_date = Now
            ' nbjours.Value is a Decimal and is converted for AddDays. A value of 3 gives a start
            ' date 4 days before now.
            t_date = t_date.AddDays(-nbjours.Value - 1)
        End If
        f.StartPosition = FormStartPosition.CenterScreen
        Dim interface_releve As New Releve
        ' valeurs is filled before f.Show(), so the statistics are in place when the graph form
        ' opens.
        valeurs = interface_releve.Statistiques(numcapteur, typejour, t_date.ToShortDateString)
        f.Show()
    End Sub
    Private Sub opt_aujourdhui_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_aujourdhui.CheckedChanged
        If opt_aujourdhui.Checked Then aujourdhui()
    End Sub
    Private Sub opt_semaine_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_semaine.CheckedChanged
        If opt_semaine.Checked Then
            semaine()
        End If
    End Sub
    Private Sub opt_mois_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_mois.CheckedChanged
        If opt_mois.Checked Then mois()
    End Sub
    Private Sub opt_jours_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_jours.CheckedChanged
        If opt_jours.Checked Then jours()
    End Sub
    Private Sub nbjours_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nbjours.ValueChanged
        ' Checking opt_jours fires opt_jours_CheckedChanged, which itself calls jours(). Changing
        ' the count therefore always switches to the custom-days period and reloads the grid.
        If Not opt_jours.Checked Then opt_jours.Checked = True
        jours()
    End Sub
    Private Sub opt_tous_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_tous.CheckedChanged
        ' The chart button and resolution list are only usable while a dated period is selected.
        ' Choosing any other period unchecks opt_tous, and this handler's Else branch turns them
        ' back on.
        If opt_tous.Checked Then
            tous()
            btn_generer.Enabled = False
            comboresolution.Enabled = False
        Else
            btn_generer.Enabled = True
            comboresolution.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Loads the grid starting one day before now for the checked sensor; the same sensor-selection
    ''' chain is repeated in the four methods below.
    ''' </summary>
    Private Sub aujourdhui()

        Dim numcapteur As Integer
        Dim t_date As Date
        Dim interface_releve As New Releve
        If opt_capteur1.Checked Then numcapteur = 1
        If opt_capteur2.Checked Then numcapteur = 2
        If opt_capteur3.Checked Then numcapteur = 3
        If opt_capteur4.Checked Then numcapteur = 4
        If opt_capteur5.Checked Then numcapteur = 5

        t_date = Now
        t_date = t_date.AddDays(-1)
        Dim donnees As DataSet
        donnees = interface_releve.RecupererTable(numcapteur, t_date.ToShortDateString)
        grid1.DataSource = donnees.Tables("releve")
        ' Turning off AllowNew on the view the grid binds to stops the grid from offering a blank
        ' row for adding readings.
        donnees.Tables("releve").DefaultView.AllowNew = False
    End Sub
    Private Sub semaine()
        Dim numcapteur As Integer
        Dim t_date As Date
        Dim interface_releve As New Releve
        If opt_capteur1.Checked Then numcapteur = 1
        If opt_capteur2.Checked Then numcapteur = 2
        If opt_capteur3.Checked Then numcapteur = 3
        If opt_capteur4.Checked Then numcapteur = 4
        If opt_capteur5.Checked Then numcapteur = 5

        t_date = Now
        ' Eight days back, matching the start date that btn_generer_Click uses for the week
        ' period.
        t_date = t_date.AddDays(-8)
        Dim donnees As DataSet
        donnees = interface_releve.RecupererTable(numcapteur, t_date.ToShortDateString)
        grid1.DataSource = donnees.Tables("releve")
        donnees.Tables("releve").DefaultView.AllowNew = False

    End Sub
    Private Sub mois()
        Dim numcapteur As Integer
        Dim t_date As Date
        Dim interface_releve As New Releve
        If opt_capteur1.Checked Then numcapteur = 1
        If opt_capteur2.Checked Then numcapteur = 2
        If opt_capteur3.Checked Then numcapteur = 3
        If opt_capteur4.Checked Then numcapteur = 4
        If opt_capteur5.Checked Then numcapteur = 5

        t_date = Now.Date
        ' Same start-date rule as the month branch in btn_generer_Click, so the grid and the chart
        ' cover the same range.
        t_date = t_date.AddDays(-(t_date.Day + 1))
        Dim donnees As DataSet
        donnees = interface_releve.RecupererTable(numcapteur, t_date.ToShortDateString)
        grid1.DataSource = donnees.Tables("releve")
        donnees.Tables("releve").DefaultView.AllowNew = False
    End Sub

    Private Sub jours()
        Dim numcapteur As Integer
        Dim t_date As Date
        Dim interface_releve As New Releve
        If opt_capteur1.Checked Then numcapteur = 1
        If opt_capteur2.Checked Then numcapteur = 2
        If opt_capteur3.Checked Then numcapteur = 3
        If opt_capteur4.Checked Then numcapteur = 4
        If opt_capteur5.Checked Then numcapteur = 5

        t_date = Now
        ' Reads nbjours directly, so the grid follows the current spinner value; a value of 0
        ' still reaches one day back.
        t_date = t_date.AddDays(-nbjours.Value - 1)
        Dim donnees As DataSet
        donnees = interface_releve.RecupererTable(numcapteur, t_date.ToShortDateString)
        grid1.DataSource = donnees.Tables("releve")
        donnees.Tables("releve").DefaultView.AllowNew = False

    End Sub
    Private Sub tous()
        Dim numcapteur As Integer
        Dim interface_releve As New Releve
        If opt_capteur1.Checked Then numcapteur = 1
        If opt_capteur2.Checked Then numcapteur = 2
        If opt_capteur3.Checked Then numcapteur = 3
        If opt_capteur4.Checked Then numcapteur = 4
        If opt_capteur5.Checked Then numcapteur = 5

        Dim donnees As DataSet
        ' Passes a fixed literal start date instead of one computed from now, so the table covers
        ' the stored history from that point on.
        donnees = interface_releve.RecupererTable(numcapteur, "01/01/2001")
        grid1.DataSource = donnees.Tables("releve")
        donnees.Tables("releve").DefaultView.AllowNew = False

    End Sub


    Private Sub opt_capteur1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_capteur1.CheckedChanged
        ' CheckedChanged fires for both the button losing and the button gaining the check, so the
        ' guard reloads only once, for the newly selected sensor, using whichever period is
        ' checked. The four handlers that follow repeat this pattern for sensors 2 to 5.
        If opt_capteur1.Checked Then
            If opt_aujourdhui.Checked Then aujourdhui()
            If opt_semaine.Checked Then semaine()
            If opt_mois.Checked Then mois()
            If opt_jours.Checked Then jours()
            If opt_tous.Checked Then tous()
        End If
    End Sub

    Private Sub opt_capteur2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_capteur2.CheckedChanged
        If opt_capteur2.Checked Then
            If opt_aujourdhui.Checked Then aujourdhui()
            If opt_semaine.Checked Then semaine()
            If opt_mois.Checked Then mois()
            If opt_jours.Checked Then jours()
            If opt_tous.Checked Then tous()
        End If
    End Sub

    Private Sub opt_capteur3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_capteur3.CheckedChanged
        If opt_capteur3.Checked Then
            If opt_aujourdhui.Checked Then aujourdhui()
            If opt_semaine.Checked Then semaine()
            If opt_mois.Checked Then mois()
            If opt_jours.Checked Then jours()
            If opt_tous.Checked Then tous()
        End If
    End Sub

    Private Sub opt_capteur4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_capteur4.CheckedChanged
        If opt_capteur4.Checked Then
            If opt_aujourdhui.Checked Then aujourdhui()
            If opt_semaine.Checked Then semaine()
            If opt_mois.Checked Then mois()
            If opt_jours.Checked Then jours()
            If opt_tous.Checked Then tous()
        End If
    End Sub

    Private Sub opt_capteur5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opt_capteur5.CheckedChanged
        If opt_capteur5.Checked Then
            If opt_aujourdhui.Checked Then aujourdhui()
            If opt_semaine.Checked Then semaine()
            If opt_mois.Checked Then mois()
            If opt_jours.Checked Then jours()
            If opt_tous.Checked Then tous()
        End If
    End Sub

End Class
