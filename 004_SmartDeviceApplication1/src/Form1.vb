Partial Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' SelectedIndex is zero-based, so adding one gives the sensor number sent to the service;
    ''' index 4 means sensor 5.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Capteurs 1 à 5
        idcapteur = ComboBox1.SelectedIndex + 1
    End Sub

    ''' <summary>
    ''' The same +1 turns the list position into the typerel code that Button1_Click tests.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' 1 aujourd'hui, 2 semaine, 3 mois
        typerel = ComboBox2.SelectedIndex + 1
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim releves As DataSet = Nothing
        ' At most one of the three tests matches; any other typerel leaves releves Nothing, and
        ' the click then returns without changing the label or the grid.
        If typerel = 1 Then releves = service.recupcapteurtoday(idcapteur)
        If typerel = 2 Then releves = service.recupcapteursemaine(idcapteur)
        If typerel = 3 Then releves = service.recupcapteurmois(idcapteur)
        If releves Is Nothing Then Return
        ' The label gets the sensor's name from the service, and the grid binds to the first table
        ' of the result.
        Label4.Text = service.renvoiscapteur(idcapteur)
        DataGrid1.DataSource = releves.Tables(0)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Label4.Text = "Tâches à faire"
        DataGrid1.DataSource = service.renvoistachesafaire().Tables(0)
    End Sub

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim ajout As New Form3
        ajout.Show()
    End Sub

End Class
