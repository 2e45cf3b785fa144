Option Explicit On 

Imports System.Web.Services

<WebService(Namespace:="http://192.168.1.34/WebService1/Service1")> _
Partial Public Class Service1
    Inherits System.Web.Services.WebService

#Region " Code généré par le Concepteur de composants WebService "

    Public Sub New()
        MyBase.New()

        'REMARQUE : l'appel est requis par le Concepteur de services Web
        InitializeComponent()

    End Sub

    'Requis par le Concepteur de services Web
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de services Web
    'Elle peut être modifiée à l'aide du Concepteur de services Web.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        'CODEGEN : la procédure suivante est requise par le Concepteur de services Web
        'Ne la modifiez pas à l'aide de l'éditeur de code.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

    <WebMethod()> Public Function recupcapteurtoday(ByVal idcapteur As Integer) As DataSet
        Dim lerel As New BiblioBase.Releve
        Dim lah As Date = Now
        lah = lah.AddDays(-1)
        Return (lerel.RecupererTable(idcapteur, CStr(lah)))
    End Function

    <WebMethod()> Public Function recupcapteursemaine(ByVal idcapteur As Integer) As DataSet
        Dim lerel As New BiblioBase.Releve
        Dim lah As Date = Now
        lah = lah.AddDays(-8)
        Return (lerel.RecupererTable(idcapteur, CStr(lah)))
    End Function

    <WebMethod()> Public Function recupcapteurmois(ByVal idcapteur As Integer) As DataSet
        Dim lerel As New BiblioBase.Releve
        Dim lah As Date = Now
        lah = lah.AddDays(-(lah.Day + 1))
        Return (lerel.RecupererTable(idcapteur, CStr(lah)))
    End Function

    <WebMethod()> Public Function renvoiscapteur(ByVal idcapteur) As String
        Dim lecap As New BiblioBase.Capteur(CInt(idcapteur))
        Return lecap.Nom
    End Function

    <WebMethod()> Public Function renvoistachesafaire() As DataSet
        Dim lac As New BiblioBase.Action
        Return (lac.RecupererActionsNonFaites)
    End Function

    <WebMethod()> Public Function ajouttache(ByVal idrelais As Integer, ByVal desc As String, ByVal ladate As String)
        Dim lac As New BiblioBase.Action
        lac.AjouterAction(desc, ladate, idrelais)
    End Function

    <WebMethod(), SoapDocumentMethod("http://192.168.1.1/WebService1/Service1/Multiplie", RequestNamespace:="http://192.168.1.1/WebService1/Service1", ResponseNamespace:="http://192.168.1.1/WebService1/Service1")> Public Function Multiplie(ByVal a As Integer, ByVal b As Integer) As Integer
        Return a * b
    End Function

End Class
