' Schedules an action on one of three relays: loading fills the relay list, and validating
' combines the calendar's day with the hour and minute spinners, records the action through
' BiblioBase.Action, then returns to tachesplan.
Imports System.Drawing
Imports System
Imports System.Data.OleDb
Public Class ajouttache

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

    Private Sub ajouttache_Load _
        (ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        cbo_relais.Text = relais1.Nom
        cbo_relais.Items.Add(relais1.Nom)
        cbo_relais.Items.Add(relais2.Nom)
        cbo_relais.Items.Add(relais3.Nom)
    End Sub

    Private Sub btn_annul_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn_annul.Click
        Me.Close()
        tachesplan.Show()
    End Sub

    Private Sub btn_valid_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn_valid.Click
        Dim quelrelai As Integer
        Dim dat As Date = calendrier.Value
        ' Subtracting each time part resets the picked value to midnight, so only the spinners set
        ' the time; for example 14:37:12.5 becomes 00:00, then 9 hours and 30 minutes give 09:30.
        dat = dat.AddHours(-dat.Hour)
        dat = dat.AddMinutes(-dat.Minute)
        dat = dat.AddSeconds(-dat.Second)
        dat = dat.AddMilliseconds(-dat.Millisecond)
        dat = dat.AddHours(Convert.ToDouble(heures.Value))
        dat = dat.AddMinutes(Convert.ToDouble(minutes.Value))

        ' Typed text matching relay 1 selects it; the SelectedItem checks below override this, and
        ' with no match quelrelai stays 0.
        If cbo_relais.Text = relais1.Nom Then
            quelrelai = 1
        End If
        If cbo_relais.SelectedItem = relais1.Nom Then
            quelrelai = 1
        End If
        If cbo_relais.SelectedItem = relais2.Nom Then
            quelrelai = 2
        End If
        If cbo_relais.SelectedItem = relais3.Nom Then
            quelrelai = 3
        End If
        Dim act As New BiblioBase.Action
        ' The date is passed as text in the current culture's default format.
        act.AjouterAction(nom_action.Text, dat.ToString, quelrelai)
        Me.Close()
        tachesplan.Show()

    End Sub

End Class
