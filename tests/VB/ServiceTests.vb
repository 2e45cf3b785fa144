''' <summary>
''' Calls the sensor service through its SOAP proxy against readings and tasks written directly with
''' BiblioBase, then removes what it added. The reading test gives sensor 2 value 1 from an hour
''' ago, 2 from two days ago, 3 from nine days ago and 4 from before this month's first day, plus
''' value 5 for sensor 3, so today returns only 1, the week 1 and 2, the month holds 1 but not 4,
''' and the asynchronous Begin/End pair returns 5. The task test adds a task through the service and
''' checks its relay, date and place in the pending list before deleting it by id.
''' </summary>
Public Class ServiceTests

    Public Sub New()
        PreparerConfiguration()
    End Sub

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
        Assert.Equal(New Object() {1D}, Lignes(service.recupcapteurtoday(2).Tables(0), "valeur_releve"))
        Assert.Equal(New Decimal() {1, 2}, Lignes(service.recupcapteursemaine(2).Tables(0), "valeur_releve").Cast(Of Decimal)().OrderBy(Function(v) v))
        Assert.DoesNotContain(4D, Lignes(service.recupcapteurmois(2).Tables(0), "valeur_releve"))
        Assert.Contains(1D, Lignes(service.recupcapteurmois(2).Tables(0), "valeur_releve"))
        Dim appel As IAsyncResult = service.Beginrecupcapteurtoday(3, Nothing, Nothing)
        Assert.Equal(New Object() {5D}, Lignes(service.Endrecupcapteurtoday(appel).Tables(0), "valeur_releve"))
        releve.EffacerReleve()
    End Sub

    <Fact>
    Public Sub LeServiceNommeUnCapteurEtGereLesTaches()
        Dim service As New SmartDeviceApplication1.ref.Service1
        Assert.Equal(New BiblioBase.Capteur(4).Nom, service.renvoiscapteur(4))

        Dim nom As String = "service " & Guid.NewGuid().ToString()
        Dim quand As New Date(2030, 1, 2, 3, 4, 0)
        service.ajouttache(3, nom, CStr(quand))
        Dim ligne As DataRow = Tache(True, nom)
        Assert.Equal(3, CInt(ligne("relai")))
        Assert.Equal(quand, CDate(ligne("date_action")))
        Assert.Contains(nom, service.renvoistachesafaire().Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("nom_action"))))
        Call New BiblioBase.Action().SupprimerAction(CInt(ligne("id_action")))
    End Sub
End Class
