Imports BiblioBase

''' <summary>
''' Ce que partagent les formulaires : les fenêtres uniques (leur Dispose ne fait que les cacher),
''' la maison, ses capteurs et ses relais chargés depuis la base, et les paramètres du graphique.
''' </summary>
Module globales
    Public config As New configuration
    Public releves As New relevesform
    Public tachesplan As New taches

    Public maison As Maison
    Public capteur1, capteur2, capteur3, capteur4, capteur5 As Capteur
    Public relais1, relais2, relais3 As Relai

    'paramètres du graphique (relevesform -> graph)
    Public resolutionx, resolutiony As Integer
    Public graphnomcapteur As String
    Public valeurs() As Decimal

    ''' <summary>
    ''' Mise à jour de la configuration depuis la base : maison 1, capteurs 1 à 5, relais 1 à 3
    ''' </summary>
    Sub maj()
        maison = New Maison(1)
        capteur1 = New Capteur(1)
        capteur2 = New Capteur(2)
        capteur3 = New Capteur(3)
        capteur4 = New Capteur(4)
        capteur5 = New Capteur(5)
        relais1 = New Relai(1)
        relais2 = New Relai(2)
        relais3 = New Relai(3)
    End Sub
End Module
