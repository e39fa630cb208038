' Example: a host form showing ArbreTrousRapport with two holes and an RTF report.
Module ExempleTrous

    Sub Main()
        Dim Fenetre As New System.Windows.Forms.Form
        Dim Arbre As New TrousRapportRtf.ArbreTrousRapport
        Fenetre.Text = "ArbreTrousRapport"
        Fenetre.ClientSize = New System.Drawing.Size(700, 400)
        Arbre.Dock = System.Windows.Forms.DockStyle.Fill
        Fenetre.Controls.Add(Arbre)

        ' InitArbreEtRapport empties both the tree and the report, so the loop below starts from a
        ' blank control.
        Arbre.InitArbreEtRapport()
        Dim i As Integer
        For i = 1 To 2
            ' AjouteTrouRoot returns the new node's key, such as Root_Hole_1. Every Ajoute call
            ' that follows takes a key like this as its parent.
            Dim Trou As String = Arbre.AjouteTrouRoot("Trou " & i)
            Arbre.AjouteTrouInfos("Trou débouchant", Trou)
            Dim Percage As String = Arbre.AjoutePercage("Perçage", Trou)
            ' With i = 1 this gives Diamètre 8 and Taraudage M8, and with i = 2 it gives 10 and
            ' M10, matching the report text below.
            Arbre.AjoutePercageDiam("Diamètre " & (6 + 2 * i), Percage)
            Arbre.AjoutePercageProf("Profondeur 20", Percage)
            Arbre.AjoutePercageAnglePointe("Angle de pointe 118", Percage)
            Arbre.AjouteLamage("Lamage 14 x 5", Trou)
            Arbre.AjouteTaraudage("Taraudage M" & (6 + 2 * i), Trou)
            Dim Ref As String = Arbre.AjouteTrouRef("Position", Trou)
            ' Centre and Normale hang under the Position node, not directly under the hole.
            Dim Centre As String = Arbre.AjouteTrouCentre("Centre", Ref)
            Dim Normal As String = Arbre.AjouteTrouNormal("Normale", Ref)
            ' Each number is shown after its label with at most three decimals, so 1.23456 appears
            ' as Z 1.235.
            Arbre.AjouteTrouCoordNormal(Centre, Normal, New Double() {10 * i, 25.5, 1.23456}, New Double() {0, 0, 1}, _
                                        New String() {"X", "Y", "Z"}, New String() {"NX", "NY", "NZ"})
        Next
        ' ListeTrous is the TreeView inside the control. Expanding it shows every level of the
        ' nodes just added.
        CType(Arbre.Controls("ListeTrous"), System.Windows.Forms.TreeView).ExpandAll()

        ' RempliTexteRapport reads this value: 1 loads TexteRapport as RTF, and any other value is
        ' stored as 0 and shows the text as written.
        Arbre.FormatRtf = 1
        ' The \'e7 sequences are RTF hex escapes for accented letters.
        Arbre.TexteRapport = "{\rtf1\ansi {\b Rapport des trous}\par Trou 1 : per\'e7age 8, taraudage M8\par Trou 2 : per\'e7age 10, taraudage M10\par}"
        ' This call must come after both properties are set, since it reads them.
        Arbre.RempliTexteRapport()

        System.Windows.Forms.Application.Run(Fenetre)
    End Sub

End Module
