''' <summary>
''' Dans l'hôte de test (un AppDomain sans assembly d'entrée), Mono remplace la configuration dès
''' le premier proxy SOAP créé par celle de System.Web, qui ne trouve plus l'appSettings de
''' TestsVB.dll.config. On remet la configuration d'origine une fois, avant tout appel.
''' </summary>
Module Hote
    Private prepare As Boolean

    Sub PreparerConfiguration()
        If prepare Then Return
        Dim champ As System.Reflection.FieldInfo = GetType(System.Configuration.ConfigurationManager).GetField("configSystem", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Static)
        Dim origine As Object = champ.GetValue(Nothing)
        Dim premier As New SmartDeviceApplication1.ref.Service1
        champ.SetValue(Nothing, origine)
        prepare = True
    End Sub
End Module
