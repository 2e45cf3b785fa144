Public Class ServiceTests

    Public Sub New()
        PreparerConfiguration()
    End Sub

    Private Function Valeurs(ByVal ds As DataSet) As Decimal()
        Return ds.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("valeur_releve"))).ToArray()
    End Function

    <Fact>
    Public Sub LesRelevesDUnCapteurSuiventLaPeriodeDemandee()
        Dim releve As New BiblioBase.Releve
        releve.EffacerReleve()
        releve.AjouterReleve("1", CStr(Now.AddHours(-1)), 2)
        releve.AjouterReleve("2", CStr(Now.AddDays(-2)), 2)
        releve.AjouterReleve("3", CStr(Now.AddDays(-9)), 2)
        releve.AjouterReleve("4", CStr(Now.AddDays(-(Now.Day + 2))), 2)
        releve.AjouterReleve("5", CStr(Now.AddHours(-1)), 3)

        Dim service As New SmartDeviceApplication1.ref.Service1
        Assert.Equal(New Decimal() {1}, Valeurs(service.recupcapteurtoday(2)))
        Assert.Equal(New Decimal() {1, 2}, Valeurs(service.recupcapteursemaine(2)).OrderBy(Function(v) v))
        Assert.DoesNotContain(4D, Valeurs(service.recupcapteurmois(2)))
        Assert.Contains(1D, Valeurs(service.recupcapteurmois(2)))
        Dim appel As IAsyncResult = service.Beginrecupcapteurtoday(3, Nothing, Nothing)
        Assert.Equal(New Decimal() {5}, Valeurs(service.Endrecupcapteurtoday(appel)))
        releve.EffacerReleve()
    End Sub

    <Fact>
    Public Sub LeServiceNommeUnCapteurEtGereLesTaches()
        Dim service As New SmartDeviceApplication1.ref.Service1
        Assert.Equal(New BiblioBase.Capteur(4).Nom, service.renvoiscapteur(4))

        Dim nom As String = "service " & Guid.NewGuid().ToString()
        Dim quand As New Date(2030, 1, 2, 3, 4, 0)
        service.ajouttache(3, nom, CStr(quand))
        Dim ligne As DataRow = New BiblioBase.Action().RecupererActionsNonFaites().Tables(0).Rows.Cast(Of DataRow)().Single(Function(r) CStr(r("nom_action")) = nom)
        Assert.Equal(3, CInt(ligne("relai")))
        Assert.Equal(quand, CDate(ligne("date_action")))
        Assert.Contains(nom, service.renvoistachesafaire().Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("nom_action"))))
        Call New BiblioBase.Action().SupprimerAction(CInt(ligne("id_action")))
    End Sub
End Class
