Imports BiblioBase
Imports SmartDeviceApplication1

''' <summary>
''' The constructor prepares the configuration before any test creates a service proxy, and each
''' test runs its form steps on the shared UI thread through SurLeFilUI.
''' </summary>
Public Class ClientTests

    Public Sub New()
        PreparerConfiguration()
    End Sub

    <Fact>
    Public Sub Form1MontreLesRelevesDUnePeriodeEtLesTachesAFaire()
        SurLeFilUI(Sub()
                       Dim releve As New Releve
                       releve.EffacerReleve()
                       ' Sensor 5 gets value 3 from an hour ago and value 4 from three days ago,
                       ' so the today view must show only 3 and the week view both rows.
                       releve.AjouterReleve("3", CStr(Now.AddHours(-1)), 5)
                       releve.AjouterReleve("4", CStr(Now.AddDays(-3)), 5)
                       Dim taches As New BiblioBase.Action
                       ' A GUID in the name keeps this task distinct from every other row, so
                       ' Tache can find it with SingleOrDefault.
                       Dim nom As String = "client " & Guid.NewGuid().ToString()
                       taches.AjouterAction(nom, CStr(Now.AddDays(2)), 1)

                       Dim f As New Form1
                       f.Show()
                       ' Index 4 selects sensor 5 and index 0 the today period, through the
                       ' SelectedIndexChanged handlers that add one to each index.
                       f.ComboBox1.SelectedIndex = 4
                       f.ComboBox2.SelectedIndex = 0
                       f.Button1.PerformClick()
                       Assert.Equal(New Capteur(5).Nom, f.Label4.Text)
                       Assert.Equal(New Object() {3D}, Lignes(CType(f.DataGrid1.DataSource, DataTable), "valeur_releve"))
                       f.ComboBox2.SelectedIndex = 1
                       f.Button1.PerformClick()
                       Assert.Equal(2, Lignes(CType(f.DataGrid1.DataSource, DataTable), "valeur_releve").Length)
                       f.Button2.PerformClick()
                       Assert.Contains(nom, Lignes(CType(f.DataGrid1.DataSource, DataTable), "nom_action"))

                       f.Close()
                       releve.EffacerReleve()
                       ' The task is still pending, so it is looked up among the unfinished tasks
                       ' and deleted by its id.
                       Dim ligne As DataRow = Tache(True, nom)
                       taches.SupprimerAction(CInt(ligne("id_action")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub Form3AjouteUneTacheSurLeRelaisChoisi()
        SurLeFilUI(Sub()
                       Dim nom As String = "Form3 " & Guid.NewGuid().ToString()
                       Dim f As New Form3
                       f.Show()
                       ' le 31 avril de l'an prochain : l'année choisie, et le jour ramené au 30
                       f.NumericUpDown1.Value = 31
                       f.NumericUpDown2.Value = 4
                       f.NumericUpDown3.Value = Now.Year + 1
                       f.NumericUpDown4.Value = 9
                       f.NumericUpDown5.Value = 15
                       ' Choosing the item by its text must store relay number 3 in the new row.
                       f.ComboBox1.SelectedItem = "Relai 3"
                       f.TextBox1.Text = nom
                       f.Button1.PerformClick()

                       Dim taches As New BiblioBase.Action
                       Dim ligne As DataRow = Tache(True, nom)
                       Assert.Equal(3, CInt(ligne("relai")))
                       ' Seconds are zero because only hour 9 and minute 15 are set on the form.
                       Assert.Equal(New Date(Now.Year + 1, 4, 30, 9, 15, 0), CDate(ligne("date_action")))
                       taches.SupprimerAction(CInt(ligne("id_action")))
                   End Sub)
    End Sub
End Class
