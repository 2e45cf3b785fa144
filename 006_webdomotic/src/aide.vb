Option Strict On
Option Explicit On 

Partial Public Class aide

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub aide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lsys As infosystem.os = New infosystem.os
        Dim lproc As infosystem.processeur = New infosystem.processeur
        Dim lram As infosystem.ram = New infosystem.ram
        lbl_os.Text = lsys.version
        lbl_sp.Text = lsys.sp
        lbl_proc.Text = lproc.type & " @ " & lproc.vitesse.ToString & " Mhz"
        ' "/" is floating division, so 536870912 gives "512 Mo" and other sizes show decimals.
        lbl_ram.Text = (lram.taille / 1024 / 1024).ToString & " Mo"


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Shell raises an exception if the browser executable is missing. The page's path is
        ' quoted, so a folder with spaces stays one argument.
        Shell("c:\Program files\Internet Explorer\iexplore.exe """ & Application.StartupPath & "\docs\sommaire.html""", AppWinStyle.MaximizedFocus)
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' This relative path resolves against the current directory, not Application.StartupPath.
        Shell("gfx/fire.exe", AppWinStyle.MaximizedFocus)
    End Sub
End Class
