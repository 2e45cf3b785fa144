<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class infosystemTests

    ''' <summary>
    ''' Takes the first line starting with cle and returns what follows the first separator, trimmed
    ''' of spaces and quotes; PRETTY_NAME="X" gives X. First throws if no line starts with cle.
    ''' </summary>
    Private Function Valeur(ByVal fichier As String, ByVal cle As String, ByVal separateur As Char) As String
        Dim ligne As String = File.ReadAllLines(fichier).First(Function(l) l.StartsWith(cle))
        Return ligne.Substring(ligne.IndexOf(separateur) + 1).Trim().Trim(""""c)
    End Function

    <Fact>
    Public Sub LesQuatreClassesLisentCetteMachine()
        Dim lsys As New infosystem.os
        Assert.Equal(Valeur("/etc/os-release", "PRETTY_NAME=", "="c), lsys.version)
        Assert.Equal("", lsys.sp)
        ' Only the shape of the install date is checked: exactly eight digits.
        Assert.Matches("^\d{8}$", lsys.installdate)

        Dim lproc As New infosystem.processeur
        Assert.Equal(Valeur("/proc/cpuinfo", "model name", ":"c), lproc.type)
        Assert.True(lproc.vitesse > 0)

        ' La taille est la somme des barrettes : ici une seule, MemTotal
        Dim lram As New infosystem.ram
        ' MemTotal is given in kB, so its first field before the space, times 1024, must equal the
        ' size in bytes.
        Assert.Equal(CDbl(Valeur("/proc/meminfo", "MemTotal:", ":"c).Split(" "c)(0)) * 1024, lram.taille)

        Dim lvideo As New infosystem.video
        Assert.Equal("X " & Environment.GetEnvironmentVariable("DISPLAY"), lvideo.modele)
        Assert.StartsWith(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width & " by ", lvideo.resolution)
    End Sub
End Class
