' Example: opens the INI file named on the command line, reads a number, a string and a colour
' (the defaults on the first run) and prints them, then stores new values for the next run.
Module ExempleIni

    Sub Main(ByVal Args As String())
        Dim Ini As New RenbeNia.RenbeNia
        Dim Rouge As Single = 255, Vert As Single = 128, Bleu As Single = 0
        Ini.AffecteFicIni(Args(0))
        Ini.Lecture_Fichier_INI()

        Dim NbTrous As Short = Ini.GetIntegerIniValue("NbTrous", 4)
        Dim Unite As String = Ini.GetStringIniValue("Unite", "mm")
        Ini.GetINICouleurRGB("Rouge", "Vert", "Bleu", Rouge, Vert, Bleu)
        Console.WriteLine("NbTrous = " & NbTrous & ", Unite = " & Unite & ", couleur = " & Rouge & " " & Vert & " " & Bleu)

        Ini.PutIntegerIniValue("NbTrous", 12)
        Ini.PutStringIniValue("Unite", "pouce")
        Ini.PutINICouleurRGB("Rouge", "Vert", "Bleu", 10, 20, 30)
    End Sub

End Module
