Imports System.Reflection

''' <summary>
''' Ce que les tests partagent : la configuration de l'hôte de test, le fil des formulaires, le
''' splash démarré une fois (il ouvre la carte), et les gestes de l'utilisateur.
''' </summary>
Module Hote
    Private prepare As Boolean
    Private porteur As Control
    Private lesplash As splash
    Const Tout As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    ''' <summary>
    ''' Dans l'hôte de test (un AppDomain sans assembly d'entrée), Mono remplace la configuration dès
    ''' le premier proxy SOAP créé par celle de System.Web, qui ne trouve plus l'appSettings de
    ''' TestsVB.dll.config. On remet la configuration d'origine une fois, avant tout appel.
    ''' </summary>
    Sub PreparerConfiguration()
        If prepare Then Return
        Dim champ As FieldInfo = GetType(System.Configuration.ConfigurationManager).GetField("configSystem", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim origine As Object = champ.GetValue(Nothing)
        Dim premier As New SmartDeviceApplication1.ref.Service1
        champ.SetValue(Nothing, origine)
        ' Aucun test n'appelle l'adresse fixe du proxy
        If Not New SmartDeviceApplication1.ref.Service1().Url.StartsWith("http://localhost:") Then Throw New InvalidOperationException("Url du service hors de cette machine")
        prepare = True
    End Sub

    ''' <summary>
    ''' Les formulaires vivent sur un seul fil, comme dans le programme : chaque test y passe.
    ''' </summary>
    Sub SurLeFilUI(ByVal travail As System.Action)
        If porteur Is Nothing Then
            Dim pret As New Threading.ManualResetEvent(False)
            Dim fil As New Threading.Thread(Sub()
                                                porteur = New Control()
                                                porteur.CreateControl()
                                                Dim poignee As IntPtr = porteur.Handle
                                                pret.Set()
                                                Application.Run()
                                            End Sub)
            fil.IsBackground = True
            fil.SetApartmentState(Threading.ApartmentState.STA)
            fil.Start()
            pret.WaitOne()
        End If
        Dim erreur As Exception = Nothing
        porteur.Invoke(Sub()
                           Try
                               travail()
                           Catch ex As Exception
                               erreur = ex
                           End Try
                       End Sub)
        If erreur IsNot Nothing Then Throw New Exception(erreur.Message, erreur)
    End Sub

    Sub Attendre(ByVal condition As Func(Of Boolean))
        Dim fin As Date = Now.AddSeconds(20)
        While Not condition() AndAlso Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>
    ''' Le démarrage du programme : le splash remplit sa barre, prépare tout et se cache.
    ''' </summary>
    Function Demarrer() As splash
        If lesplash Is Nothing Then
            lesplash = New splash
            lesplash.Show()
            Attendre(Function() lesplash.progression.Value = 100 AndAlso Not lesplash.Visible)
            ' L'icône quitte la zone de notification avec les tests, comme par Quitter
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() porteur.Invoke(Sub() lesplash.notifyIcon1.Dispose())
        End If
        Return lesplash
    End Function

    Function Membre(ByVal objet As Object, ByVal nom As String) As Object
        Dim propriete As PropertyInfo = objet.GetType().GetProperty(nom, Tout)
        If propriete IsNot Nothing Then Return propriete.GetValue(objet, Nothing)
        Return objet.GetType().GetField(nom, Tout).GetValue(objet)
    End Function

    Sub Saisir(ByVal formulaire As Form, ByVal nom As String, ByVal texte As String)
        CType(Membre(formulaire, nom), Control).Text = texte
    End Sub

    ''' <summary>
    ''' Un clic ; la boîte de message qui suit est fermée comme l'utilisateur la fermerait.
    ''' </summary>
    Sub Cliquer(ByVal formulaire As Form, ByVal nom As String)
        Dim fermeture As New Timer With {.Interval = 300}
        AddHandler fermeture.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                           If f.GetType().FullName.Contains("MessageBox") Then f.DialogResult = DialogResult.OK
                                       Next
                                   End Sub
        fermeture.Start()
        Dim element As Object = Membre(formulaire, nom)
        If TypeOf element Is MenuItem Then CType(element, MenuItem).PerformClick() Else CType(element, Button).PerformClick()
        fermeture.Stop()
    End Sub

    ''' <summary>
    ''' Une échéance de minuterie, comme le Tick qu'elle lève elle-même
    ''' </summary>
    Sub Declencher(ByVal minuterie As Timer)
        GetType(Timer).GetMethod("OnTick", Tout).Invoke(minuterie, New Object() {EventArgs.Empty})
    End Sub

    Function Lignes(ByVal table As DataTable, ByVal colonne As Object) As Object()
        Return table.Rows.Cast(Of DataRow)().Select(Function(r) r(colonne)).ToArray()
    End Function

    ''' <summary>
    ''' La tâche de ce nom parmi les tâches à faire ou parmi les faites, Nothing si elle n'y est pas
    ''' </summary>
    Function Tache(ByVal pendantes As Boolean, ByVal nom As String) As DataRow
        Dim ds As DataSet = If(pendantes, New BiblioBase.Action().RecupererActionsNonFaites(), New BiblioBase.Action().RecupererActionsFaites())
        Return ds.Tables(0).Rows.Cast(Of DataRow)().SingleOrDefault(Function(r) CStr(r("nom_action")) = nom)
    End Function

    Function Etat() As Integer
        Dim valeur As Integer = -1
        Integer.TryParse(File.ReadAllText("/tmp/webdomotic/COM1.etat"), valeur)
        Return valeur
    End Function
End Module
