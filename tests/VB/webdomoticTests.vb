Imports BiblioBase

''' <summary>
''' Exercises the program's forms, timers and globals on the shared UI thread, reusing one started
''' splash; test parallelism is disabled for the assembly, so shared database rows and windows are
''' touched by one test at a time.
''' </summary>
Public Class webdomoticTests

    <Fact>
    Public Sub LeSplashChargeLaBaseOuvreLaCarteEtLanceLesMinuteries()
        SurLeFilUI(Sub()
                       ' Demarrer shows the splash only on first use and waits until its progress
                       ' bar reaches 100 and it hides itself, so every later test shares that
                       ' started state.
                       Dim s As splash = Demarrer()
                       Assert.False(s.Visible)
                       ' The house, sensor and relay globals are compared with fresh objects read
                       ' from the database for the same ids.
                       Assert.Equal("1", globales.maison.Id)
                       Assert.Equal(New Capteur(5).Nom, globales.capteur5.Nom)
                       Assert.Equal(New Relai(3).Nom, globales.relais3.Nom)
                       Assert.NotNull(s.carte)
                       ' Every timer, the reload, the five sensors and the task watch, must
                       ' already be running once start-up is over.
                       For Each minuterie As Timer In {s.timer_maj, s.timer_capteur1, s.timer_capteur2, s.timer_capteur3, s.timer_capteur4, s.timer_capteur5, s.timer_watchaction}
                           Assert.True(minuterie.Enabled)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub LesMinuteriesRelevantLesCapteursExecutantLesTachesEtRechargeant()
        SurLeFilUI(Sub()
                       Dim s As splash = Demarrer()
                       Dim releve As New Releve
                       releve.EffacerReleve()
                       ' The simulated COM1 value file holds two numbers; after the two ticks
                       ' below, sensor 1 must hold one reading of 61 and sensor 4 one of 123.
                       File.WriteAllText("/tmp/webdomotic/COM1.valeurs", "61 123")
                       ' Declencher calls the timer's OnTick directly, so the handler runs at once
                       ' and synchronously instead of after its interval.
                       Declencher(s.timer_capteur1)
                       Declencher(s.timer_capteur4)
                       ' RecupererTable with an early date returns all of the sensor's readings,
                       ' whose value is in column 0.
                       Assert.Equal(New Object() {61D}, Lignes(releve.RecupererTable(1, "01/01/2001").Tables(0), 0))
                       Assert.Equal(New Object() {123D}, Lignes(releve.RecupererTable(4, "01/01/2001").Tables(0), 0))
                       releve.EffacerReleve()

                       ' une tâche échue : impulsion sur son relais, puis faite ; une tâche à venir reste à faire
                       Dim taches As New BiblioBase.Action
                       Dim echue As String = "échue " & Guid.NewGuid().ToString()
                       Dim avenir As String = "à venir " & Guid.NewGuid().ToString()
                       taches.AjouterAction(echue, CStr(Now.AddMinutes(-1)), 1)
                       taches.AjouterAction(avenir, CStr(Now.AddDays(1)), 1)
                       ' une tâche échue sans relais reste à faire, sans arrêter le programme
                       Dim sansrelais As String = "sans relais " & Guid.NewGuid().ToString()
                       taches.AjouterAction(sansrelais, CStr(Now.AddMinutes(-1)), 0)
                       Dim vus As New Concurrent.ConcurrentBag(Of Integer)
                       Dim fini As Boolean
                       ' A watcher thread samples the relay state file every 50 ms while the watch
                       ' tick runs, because the due task's relay reaches 1 only briefly and is
                       ' expected back at 0 afterwards.
                       Dim guet As New Threading.Thread(Sub()
                                                            While Not fini
                                                                vus.Add(Etat())
                                                                Threading.Thread.Sleep(50)
                                                            End While
                                                        End Sub)
                       guet.Start()
                       Declencher(s.timer_watchaction)
                       ' The 300 ms pause lets the pulse finish before sampling stops, so the
                       ' final state read can be checked as 0.
                       Threading.Thread.Sleep(300)
                       fini = True
                       guet.Join()
                       Assert.Contains(1, vus)
                       Assert.Equal(0, Etat())
                       ' The due task must have moved to the done list and the future one must
                       ' still be pending; leftovers and done tasks are then removed.
                       Assert.NotNull(Tache(False, echue))
                       Dim restante As DataRow = Tache(True, avenir)
                       Assert.NotNull(restante)
                       taches.SupprimerAction(CInt(restante("id_action")))
                       taches.SupprimerAction(CInt(Tache(True, sansrelais)("id_action")))
                       taches.EffacerActionsFaites()

                       ' la période de relevé suit le Timing du capteur, en minutes
                       Dim capteur As New Capteur(5)
                       ' Timing 3 is written for sensor 5, timer_maj reloads it, then the timing
                       ' read beforehand is written back; 3 minutes × 60000 ms gives the expected
                       ' 180000 interval.
                       capteur.ModifierCapteur(5, capteur.Nom, capteur.Lieu, 3, 1)
                       Declencher(s.timer_maj)
                       capteur.ModifierCapteur(5, capteur.Nom, capteur.Lieu, CInt(capteur.Timing), 1)
                       Assert.Equal(180000, s.timer_capteur5.Interval)
                   End Sub)
    End Sub

    <Fact>
    Public Sub LaConfigurationSeChargeEtChaqueEnregistrerSauve()
        SurLeFilUI(Sub()
                       Dim avant As New Maison(1)
                       Dim capteur As New Capteur(2)
                       Dim relai As New Relai(3)
                       config.Show()
                       ' Showing config fills its fields from the database: the house name on the
                       ' first tab and sensor 2's location on the second.
                       Assert.Equal(avant.Nom, CType(Membre(config, "textbox1onglet1"), TextBox).Text)
                       Assert.Equal(capteur.Lieu, CType(Membre(config, "textbox2cadre2onglet2"), TextBox).Text)

                       ' Saisir and Cliquer reach private controls by name through reflection, and
                       ' Cliquer's timer closes any message box the save opens.
                       Saisir(config, "textbox1onglet1", "Maison essai")
                       Cliquer(config, "bouton1onglet1")
                       config.tabctl.SelectedIndex = 1
                       ' Tab index 1 holds the sensor fields; the later asserts on Capteur(2) show
                       ' that the cadre2 fields edit sensor 2.
                       Saisir(config, "textbox3cadre2onglet2", "9")
                       Cliquer(config, "bouton1cadre2onglet2")
                       ' un timing vide est refusé par un message : le 9 reste
                       Saisir(config, "textbox3cadre2onglet2", "")
                       Cliquer(config, "bouton1cadre2onglet2")
                       config.tabctl.SelectedIndex = 2
                       Saisir(config, "textbox1cadre3onglet3", "Relai essai")
                       Cliquer(config, "bouton1cadre3onglet3")
                       Dim apres As New Maison(1)
                       Assert.Equal("Maison essai", apres.Nom)
                       ' Only the name was edited, so the COM port must be saved unchanged.
                       Assert.Equal(avant.NumPortCom, apres.NumPortCom)
                       Assert.Equal("9", New Capteur(2).Timing)
                       Assert.Equal("Relai essai", New Relai(3).Nom)

                       ' The rows are restored from the objects read before editing, so other
                       ' tests find the original configuration.
                       avant.ModifierMaison(avant.Nom, avant.Utilisateur, avant.MotDePasse, avant.NumPortCom)
                       capteur.ModifierCapteur(2, capteur.Nom, capteur.Lieu, CInt(capteur.Timing), 1)
                       relai.ModifierRelai(3, relai.Nom, CInt(relai.Timing), relai.Description, 1)
                       ' config is the shared window from globales, so it is hidden rather than
                       ' closed and stays usable by later tests.
                       config.Hide()
                   End Sub)
    End Sub

    <Fact>
    Public Sub LaMaintenanceEffaceLesRelevesEtLesActionsFaites()
        SurLeFilUI(Sub()
                       Dim releve As New Releve
                       Dim taches As New BiblioBase.Action
                       ' Sensor 3 gets a reading and one of two new tasks is marked done, so the
                       ' maintenance buttons can be checked to spare the pending task.
                       releve.AjouterReleve("5", CStr(Now), 3)
                       Dim faite As String = "faite " & Guid.NewGuid().ToString()
                       Dim afaire As String = "à faire " & Guid.NewGuid().ToString()
                       taches.AjouterAction(faite, CStr(Now.AddDays(1)), 1)
                       taches.AjouterAction(afaire, CStr(Now.AddDays(1)), 1)
                       taches.MettreActionFaite(CInt(Tache(True, faite)("id_action")))
                       config.Show()
                       config.tabctl.SelectedIndex = 3
                       ' The first maintenance button erases readings: sensor 3 has none left
                       ' afterwards.
                       Cliquer(config, "bouton1onglet4")
                       Assert.Empty(releve.RecupererTable(3, "01/01/2001").Tables(0).Rows)
                       ' The second button erases done tasks only: the done one is gone while the
                       ' pending one remains and is then deleted here.
                       Cliquer(config, "bouton2onglet4")
                       Assert.Null(Tache(False, faite))
                       Dim restante As DataRow = Tache(True, afaire)
                       Assert.NotNull(restante)
                       taches.SupprimerAction(CInt(restante("id_action")))
                       config.Hide()
                   End Sub)
    End Sub

    <Fact>
    Public Sub LesRelevesSuiventLaPeriodeEtGenererOuvreLeGraphique()
        SurLeFilUI(Sub()
                       Dim releve As New Releve
                       releve.EffacerReleve()
                       ' Sensor 2 gets 7 from an hour ago and 8 from three days ago, so the today
                       ' option shows only 7 and the week option both rows.
                       releve.AjouterReleve("7", CStr(Now.AddHours(-1)), 2)
                       releve.AjouterReleve("8", CStr(Now.AddDays(-3)), 2)
                       releves.Show()
                       ' Checking the option buttons refills grid1 at once, with no button press
                       ' needed.
                       releves.opt_capteur2.Checked = True
                       releves.opt_aujourdhui.Checked = True
                       Assert.Equal(New Object() {7D}, Lignes(CType(releves.grid1.DataSource, DataTable), 0))
                       releves.opt_semaine.Checked = True
                       Assert.Equal(2, CType(releves.grid1.DataSource, DataTable).Rows.Count)

                       ' Choosing 640*480 and generating fills the globals that graph reads on
                       ' Load: a 640×480 client area, the sensor's name as title, and the values 7
                       ' and 8.
                       releves.comboresolution.SelectedItem = "640*480"
                       releves.btn_generer.PerformClick()
                       ' Last() takes the graph window just opened, even if earlier ones are still
                       ' open.
                       Dim f As graph = Application.OpenForms.OfType(Of graph)().Last()
                       Assert.Equal(New Decimal() {7, 8}, globales.valeurs.OrderBy(Function(v) v))
                       Assert.Equal(New Capteur(2).Nom, f.Text)
                       Assert.Equal(New System.Drawing.Size(640, 480), f.ClientSize)
                       f.Close()
                       releves.Hide()
                       releve.EffacerReleve()
                   End Sub)
    End Sub

    <Fact>
    Public Sub LaGrilleDesRelevesVideSeLaisseCliquer()
        SurLeFilUI(Sub()
                       Dim releve As New Releve
                       releve.EffacerReleve()
                       ' With no readings, the splash menu opens the readings window; choosing
                       ' sensor 3 leaves an empty grid that must still be able to take focus.
                       Cliquer(Demarrer(), "mnu_derniersreleves")
                       releves.opt_capteur3.Checked = True
                       releves.grid1.Focus()
                       Assert.True(releves.grid1.Focused)
                       Assert.Empty(CType(releves.grid1.DataSource, DataTable).Rows)
                       releves.Hide()
                   End Sub)
    End Sub

    <Fact>
    Public Sub LesTachesSeListentSAjoutentEtSeSuppriment()
        SurLeFilUI(Sub()
                       Dim taches As New BiblioBase.Action
                       Dim faite As String = "faite " & Guid.NewGuid().ToString()
                       Dim afaire As String = "à faire " & Guid.NewGuid().ToString()
                       taches.AjouterAction(faite, CStr(Now.AddDays(1)), 1)
                       taches.AjouterAction(afaire, CStr(Now.AddDays(1)), 1)
                       ' One task done and one pending, so each of the planning window's two grids
                       ' can be checked by the name in column 1.
                       taches.MettreActionFaite(CInt(Tache(True, faite)("id_action")))
                       Demarrer()
                       tachesplan.Show()
                       Assert.Contains(afaire, Lignes(CType(tachesplan.DataGrid1.DataSource, DataTable), 1))
                       Assert.Contains(faite, Lignes(CType(tachesplan.DataGrid2.DataSource, DataTable), 1))

                       ' The add menu opens an ajouttache form, and Last() picks the newest one.
                       Cliquer(tachesplan, "mnuajout")
                       Dim ajout As ajouttache = Application.OpenForms.OfType(Of ajouttache)().Last()
                       Dim nom As String = "ajoutée " & Guid.NewGuid().ToString()
                       ajout.nom_action.Text = nom
                       ' The calendar's time of 16:45:12 is replaced by the hour and minute
                       ' controls, giving 08:30:00 on the chosen day.
                       ajout.calendrier.Value = New Date(2031, 7, 14, 16, 45, 12)
                       ajout.heures.Value = 8
                       ajout.minutes.Value = 30
                       ' The relay is chosen by its name from the globals, and the saved row must
                       ' hold relay 2.
                       ajout.cbo_relais.SelectedItem = globales.relais2.Nom
                       ajout.btn_valid.PerformClick()
                       Dim ajoutee As DataRow = Tache(True, nom)
                       Assert.Equal(2, CInt(ajoutee("relai")))
                       Assert.Equal(New Date(2031, 7, 14, 8, 30, 0), CDate(ajoutee("date_action")))

                       Dim table As DataTable = CType(tachesplan.DataGrid1.DataSource, DataTable)
                       ' The pending grid's current row is moved to the new task's position before
                       ' the delete menu is clicked.
                       tachesplan.DataGrid1.CurrentRowIndex = Array.IndexOf(Lignes(table, 1), nom)
                       Cliquer(tachesplan, "mnusupp")
                       Assert.Null(Tache(True, nom))

                       taches.SupprimerAction(CInt(Tache(True, afaire)("id_action")))
                       taches.EffacerActionsFaites()
                       tachesplan.Hide()
                   End Sub)
    End Sub

    <Fact>
    Public Sub SansAucuneTacheLesGrillesSOuvrentEtSupprimerEstInactif()
        SurLeFilUI(Sub()
                       ' ni tâche à faire ni tâche faite ; les tâches à faire sont remises à la fin
                       Dim taches As New BiblioBase.Action
                       ' The pending rows are kept in this table so they can be added again at the
                       ' end by name, date and relay.
                       Dim pendantes As DataTable = taches.RecupererActionsNonFaites().Tables(0)
                       For Each ligne As DataRow In pendantes.Rows
                           taches.SupprimerAction(CInt(ligne("id_action")))
                       Next
                       taches.EffacerActionsFaites()
                       Cliquer(Demarrer(), "mnu_planification")
                       ' Both grids get focus in turn, so the done-task grid holds it when the
                       ' context menu opens.
                       tachesplan.DataGrid1.Focus()
                       tachesplan.DataGrid2.Focus()
                       Assert.True(tachesplan.DataGrid2.Focused)
                       ' OnPopup is invoked through reflection to run the menu's popup handling
                       ' without showing it; with both grids empty the delete item must be
                       ' disabled.
                       GetType(ContextMenu).GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(tachesplan.menucont, New Object() {EventArgs.Empty})
                       Assert.False(tachesplan.mnusupp.Enabled)
                       tachesplan.Hide()
                       For Each ligne As DataRow In pendantes.Rows
                           taches.AjouterAction(CStr(ligne("nom_action")), CStr(ligne("date_action")), CInt(ligne("relai")))
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub LeFinaliseurNeCachePasLesFenetresOuvertes()
        SurLeFilUI(Sub()
                       ' Dispose(False) est l'appel du finaliseur, à la sortie par Quitter
                       Dim s As splash = Demarrer()
                       ' Each splash menu entry opens its shared window from globales.
                       For Each menu As String In {"mnu_derniersreleves", "mnu_planification", "mnu_config"}
                           Cliquer(s, menu)
                       Next
                       For Each fenetre As Form In {releves, tachesplan, config}
                           ' Dispose(False) is protected, so it is reached through reflection;
                           ' each window must still be visible afterwards and is then hidden for
                           ' later tests.
                           GetType(Form).GetMethod("Dispose", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(fenetre, New Object() {False})
                           Assert.True(fenetre.Visible, fenetre.Name)
                           fenetre.Hide()
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub LAideMontreLeSystemeLeProcesseurEtLaMemoire()
        SurLeFilUI(Sub()
                       Dim fenetre As New aide
                       fenetre.Show()
                       ' The help labels are compared with fresh infosystem reads: the OS version
                       ' as is, the processor type followed by " @ ", and RAM in Mo.
                       Assert.Equal(New infosystem.os().version, fenetre.lbl_os.Text)
                       Assert.StartsWith(New infosystem.processeur().type & " @ ", fenetre.lbl_proc.Text)
                       ' The byte size is divided by 1024 twice; 8589934592 bytes gives 8192,
                       ' shown as "8192 Mo".
                       Assert.Equal((New infosystem.ram().taille / 1024 / 1024).ToString & " Mo", fenetre.lbl_ram.Text)
                       fenetre.Close()
                   End Sub)
    End Sub
End Class
