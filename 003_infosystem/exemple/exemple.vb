' Exemple : affiche ce que les quatre classes d'infosystem lisent de cette machine
Module exemple
    ''' <summary>
    ''' Creates one object per infosystem class and prints one labelled console line for each, with
    ''' the processor speed followed by Mhz and the RAM size in bytes.
    ''' </summary>
    Sub Main()
        Dim lsys As New infosystem.os
        Dim lproc As New infosystem.processeur
        Dim lram As New infosystem.ram
        Dim lvideo As New infosystem.video
        Console.WriteLine("OS : " & lsys.version & " " & lsys.sp & " (installé le " & lsys.installdate & ")")
        Console.WriteLine("Processeur : " & lproc.type & " (" & lproc.marque & ") @ " & lproc.vitesse & " Mhz")
        Console.WriteLine("RAM : " & lram.taille & " octets")
        Console.WriteLine("Vidéo : " & lvideo.modele & ", " & lvideo.resolution)
    End Sub
End Module
