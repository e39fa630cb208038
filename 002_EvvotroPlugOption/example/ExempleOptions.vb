' Example: a host sets the texts of EvvotroPlugOption, opens its options dialog and prints the
' language code it gets back.
Module ExempleOptions

    Sub Main()
        Dim Options As New Evvotro_Plug_Option.EvvotroPlugOption
        Options.BdlgCaption = "Options EVVOTRO"
        Options.Langage = "Langue :"
        Options.PlugInfos = "Module EVVOTRO 1.0"
        Options.PlugCompany = "Exemple SA"
        Options.PlugUnder = "Sous : programme hôte"
        Options.PlugPart = "Pièce : bride.prt"
        Options.ComboLangue = "Français|English|Deutsch|Italiano|Español|Português"
        Options.LangueCourante = 3
        Options.BoutonOk = "OK"
        Options.BoutonCancel = "Annuler"
        Options.RunUnderGoelan = False

        Options.AfficheOptions()

        Console.WriteLine("LangueCourante = " & Options.LangueCourante)
    End Sub

End Module
