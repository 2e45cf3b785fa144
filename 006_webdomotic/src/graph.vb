''' <summary>
''' Graphique des relevés choisis dans relevesform : une barre par valeur de valeurs, à l'échelle
''' de la plus grande, chaque valeur écrite au-dessus de sa barre.
''' </summary>
Partial Public Class graph

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub graph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ClientSize = New Size(resolutionx, resolutiony)
        Me.Text = graphnomcapteur
    End Sub

    Private Sub graph_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint
        If valeurs Is Nothing OrElse valeurs.Length = 0 Then Return
        Dim maxi As Decimal = valeurs.Max()
        Dim largeur As Integer = ClientSize.Width \ valeurs.Length
        Dim hauteur As Integer = ClientSize.Height - 40
        For i As Integer = 0 To valeurs.Length - 1
            'barre à l'échelle de la plus grande valeur
            Dim h As Integer = 0
            If maxi > 0 Then h = CInt(valeurs(i) / maxi * hauteur)
            Dim x As Integer = i * largeur + largeur \ 6
            e.Graphics.FillRectangle(Brushes.SteelBlue, x, ClientSize.Height - 20 - h, largeur * 2 \ 3, h)
            e.Graphics.DrawString(valeurs(i).ToString, Font, Brushes.Black, x, ClientSize.Height - 35 - h)
        Next
    End Sub
End Class
