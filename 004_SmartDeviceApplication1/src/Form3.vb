Partial Public Class Form3

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.Add("Relai 1")
        ComboBox1.Items.Add("Relai 2")
        ComboBox1.Items.Add("Relai 3")


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each field is subtracted, then replaced by the chosen value. The day is set in December
        ' of the year before, then AddMonths clamps it, so day 31 with month 4 gives 30 April, and
        ' month 0 gives December of the year before the chosen one.
        Dim dstart As Date = Now
        dstart = dstart.AddYears(NumericUpDown3.Value - dstart.Year)
        dstart = dstart.AddMonths(-dstart.Month)
        dstart = dstart.AddDays(-dstart.Day)
        dstart = dstart.AddDays(NumericUpDown1.Value)
        dstart = dstart.AddMonths(NumericUpDown2.Value)
        dstart = dstart.AddHours(-dstart.Hour)
        dstart = dstart.AddHours(NumericUpDown4.Value)
        dstart = dstart.AddMinutes(-dstart.Minute)
        dstart = dstart.AddMinutes(NumericUpDown5.Value)
        dstart = dstart.AddSeconds(-dstart.Second)

        ' Stays 0 when no relay is selected.
        Dim numrelai As Integer
        If ComboBox1.SelectedItem = "Relai 1" Then
            numrelai = 1
        End If
        If ComboBox1.SelectedItem = "Relai 2" Then
            numrelai = 2
        End If
        If ComboBox1.SelectedItem = "Relai 3" Then
            numrelai = 3
        End If

        Dim obj As New ref.Service1

        ' ToString formats the date using the device's current culture.
        obj.ajouttache(numrelai, TextBox1.Text, dstart.ToString())

        Me.Dispose()
    End Sub

End Class
