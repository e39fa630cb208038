' Hosts a hole tree (ListeTrous) beside a report box (Rapport) in one control. Every node goes in
' through AjouteTrouRoot or the private AjouteChild, which build text keys from two counters and
' pick a picture from ImageList1 by key. Callers keep the returned key and pass it back as
' RefBranche to hang later nodes under that branch. The report is filled in a set order:
' TexteRapport and FormatRtf are set first, then RempliTexteRapport copies the text in.
' InitArbreEtRapport empties both panes and restarts key numbering at 1.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Compatibility

<System.Drawing.ToolboxBitmapAttribute(GetType(ArbreTrousRapport), "ArbreTrousRapport.ToolboxBitmap"), System.Runtime.InteropServices.ProgId("ArbreTrousRapport_NET.ArbreTrousRapport")> _
Partial Public Class ArbreTrousRapport

    ''' <summary>
    ''' Next number for root keys ("Root_Hole_n").
    ''' </summary>
    Private CompteurRoot As Short
    ''' <summary>
    ''' Next number for child keys ("Child_Hole_n"). It is shared by all branches, so child keys are
    ''' unique across the whole tree, not just within one branch.
    ''' </summary>
    Private CompteurChild As Short
    Const DEFAULT_CHARSET As Short = 1
    Const SYMBOL_CHARSET As Short = 2
    Const SHIFTJIS_CHARSET As Short = 128
    Const HANGEUL_CHARSET As Short = 129
    Const CHINESEBIG5_CHARSET As Short = 136
    Const CHINESESIMPLIFIED_CHARSET As Short = 134
    Private m_FormatRtf As Short
    Private m_TexteRapport As String
    Private Declare Function GetUserDefaultLCID Lib "kernel32" () As Integer
    Private Sub SetProperFont(ByRef Obj As Object)
        On Error GoTo NewFont
        Exit Sub
NewFont:
        With Err
            .Number = .Number
            Exit Sub
        End With
    End Sub
    Public Sub InitRaport()
        SetProperFont(Rapport)
        Rapport.Text = Nothing
    End Sub
    Public Sub InitArbre()
        ListeTrous.Nodes.Clear()
        ' Numbering restarts only after the tree is cleared, so new keys cannot clash with old
        ' nodes.
        CompteurRoot = 1
        CompteurChild = 1
        SetProperFont(ListeTrous)
    End Sub
    Private Sub UserControl_Initialize()
        InitArbre()
        InitRaport()
    End Sub
    'UPGRADE_WARNING: La procédure de propriété FormatRtf n'a pas de jeux d'accesseurs équivalents VB.NET. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B1"'
    Public Property FormatRtf() As Short
        Get
            FormatRtf = m_FormatRtf
        End Get
        Set(ByVal Value As Short)
            ' Any value other than 1 is stored as 0, so RempliTexteRapport sees only two modes.
            If Value = 1 Then
                m_FormatRtf = Value
            Else
                m_FormatRtf = 0
            End If
        End Set
    End Property
    'UPGRADE_WARNING: La procédure de propriété TexteRapport n'a pas de jeux d'accesseurs équivalents VB.NET. Cliquez ici pour en savoir plus : 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6BA9B8D2-2A32-4B6E-8D36-44949974A5B1"'
    Public WriteOnly Property TexteRapport() As String
        Set(ByVal Value As String)
            m_TexteRapport = Value
        End Set
    End Property
    Public Sub RempliTexteRapport()
        ' Mode 1 makes the box parse the string as RTF markup. Any other mode shows it as literal
        ' text.
        If m_FormatRtf = 1 Then
            Rapport.Rtf = m_TexteRapport
        Else
            Rapport.Text = m_TexteRapport
        End If
    End Sub
    Private Function AjouteChild(ByRef NomChild As String, ByRef RefBranche As String, ByRef RefImage As String) As String
        ' Calls with no picture name fall back to the key "empty".
        If RefImage = Nothing Then RefImage = "empty"
        ' Str gives a positive number a leading space, which Trim removes: counter 3 gives " 3",
        ' then "3", then "Child_Hole_3".
        AjouteChild = "Child_Hole_" + Trim(Str(CompteurChild))
        Dim i As Short
        Dim IndexImage As Short
        IndexImage = -1
        ' Picture keys are matched ignoring case, and the first match wins. If nothing matches,
        ' IndexImage stays -1.
        For i = 0 To ImageList1.Images.Count - 1
            If UCase(ImageList1.Images.Keys(i)) = UCase(RefImage) Then
                IndexImage = i
                Exit For
            End If
        Next
        If IndexImage = -1 Then
            ' Find searches every level and the first match is used, so RefBranche must already be
            ' a key in the tree.
            ListeTrous.Nodes.Find(RefBranche, True)(0).Nodes.Add(AjouteChild, NomChild)
        Else
            ' The selected-state picture is taken two places further on in ImageList1, so each
            ' picture needs its selected form stored two slots after it.
            ListeTrous.Nodes.Find(RefBranche, True)(0).Nodes.Add(AjouteChild, NomChild, IndexImage, IndexImage + 2)
        End If
        ' The counter moves on only after the node is added, so the returned key is the one just
        ' used.
        CompteurChild = CompteurChild + 1
    End Function
    Public Sub InitArbreEtRapport()
        UserControl_Initialize()
    End Sub
    Public Function AjouteTrouRoot(ByVal NomTrou As String) As String
        Dim i As Integer, IndexImage As Integer
        ' Same key scheme as AjouteChild: counter 1 gives "Root_Hole_1".
        AjouteTrouRoot = "Root_Hole_" + Trim(Str(CompteurRoot))
        IndexImage = -1
        For i = 0 To ImageList1.Images.Count - 1
            If UCase(ImageList1.Images.Keys(i)) = UCase("Racine") Then
                IndexImage = i
                Exit For
            End If
        Next
        If IndexImage <> -1 Then
            ListeTrous.Nodes.Add(AjouteTrouRoot, NomTrou, IndexImage, IndexImage + 2)
            CompteurRoot = CompteurRoot + 1
        Else
            ' With no "Racine" entry in ImageList1, the node is added by picture key instead of by
            ' index.
            ListeTrous.Nodes.Add(AjouteTrouRoot, NomTrou, "Racine", "Racine")
        End If
    End Function
    Public Function AjouteTrouChild(ByVal NomInfo As String, ByVal RefBranche As String) As String
        ' Passing Nothing gives the "empty" picture. The wrappers below differ only in the picture
        ' key they pass.
        AjouteTrouChild = AjouteChild(NomInfo, RefBranche, Nothing)
    End Function
    Public Function AjouteTrouInfos(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjouteTrouInfos = AjouteChild(NomInfo, RefBranche, "Informations")
    End Function
    Public Function AjouteTrou(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjouteTrou = AjouteChild(NomInfo, RefBranche, "Trou")
    End Function
    Public Function AjouteTrouRef(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjouteTrouRef = AjouteChild(NomInfo, RefBranche, "Position")
    End Function
    Public Function AjouteTrouCentre(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjouteTrouCentre = AjouteChild(NomInfo, RefBranche, "Centre")
    End Function
    Public Function AjouteTrouNormal(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjouteTrouNormal = AjouteChild(NomInfo, RefBranche, "Normal")
    End Function
    Public Function AjoutePercage(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjoutePercage = AjouteChild(NomInfo, RefBranche, "Percage")
    End Function
    Public Function AjoutePercageDiam(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjoutePercageDiam = AjouteChild(NomInfo, RefBranche, "PercDiam")
    End Function
    Public Function AjoutePercageAnglePointe(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjoutePercageAnglePointe = AjouteChild(NomInfo, RefBranche, "AnglePointe")
    End Function
    Public Function AjoutePercageNbTrous(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjoutePercageNbTrous = AjouteChild(NomInfo, RefBranche, "NbTrous")
    End Function
    Public Function AjoutePercageProf(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjoutePercageProf = AjouteChild(NomInfo, RefBranche, "PercProf")
    End Function
    Public Function AjouteLamage(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjouteLamage = AjouteChild(NomInfo, RefBranche, "Lamage")
    End Function
    Public Function AjouteTaraudage(ByVal NomInfo As String, ByVal RefBranche As String) As String
        AjouteTaraudage = AjouteChild(NomInfo, RefBranche, "Taraudage")
    End Function
    Public Sub AjouteTrouCoordNormal(ByVal RefBrancheCentre As String, ByVal RefBrancheNormal As String, ByRef Coord() As Double, ByRef Normal() As Double, ByRef sCoord() As String, ByRef sNormal() As String)
        ' Adds six children: X, Y and Z under the centre branch, then the three normal components
        ' under the normal branch. Both arrays need indexes 0 to 2. "###0.0##" shows one to three
        ' decimals: 3 shows as "3.0", 12.5 as "12.5" and 1.23456 as "1.235".
        AjouteChild(sCoord(0) + " " + VB6.Format(Coord(0), "###0.0##"), RefBrancheCentre, Nothing)
        AjouteChild(sCoord(1) + " " + VB6.Format(Coord(1), "###0.0##"), RefBrancheCentre, Nothing)
        AjouteChild(sCoord(2) + " " + VB6.Format(Coord(2), "###0.0##"), RefBrancheCentre, Nothing)
        AjouteChild(sNormal(0) + " " + VB6.Format(Normal(0), "###0.0##"), RefBrancheNormal, Nothing)
        AjouteChild(sNormal(1) + " " + VB6.Format(Normal(1), "###0.0##"), RefBrancheNormal, Nothing)
        AjouteChild(sNormal(2) + " " + VB6.Format(Normal(2), "###0.0##"), RefBrancheNormal, Nothing)
    End Sub

    Public Sub AjouteTrouCoordNormal2(ByVal RefBrancheCentre As String, ByVal RefBrancheNormal As String, ByVal sCoordX As String, ByVal sCoordY As String, ByVal sCoordZ As String, ByVal sNormalX As String, ByVal sNormalY As String, ByVal sNormalZ As String)
        ' Same layout as AjouteTrouCoordNormal, but the caller supplies ready-made text.
        AjouteChild(sCoordX, RefBrancheCentre, Nothing)
        AjouteChild(sCoordY, RefBrancheCentre, Nothing)
        AjouteChild(sCoordZ, RefBrancheCentre, Nothing)
        AjouteChild(sNormalX, RefBrancheNormal, Nothing)
        AjouteChild(sNormalY, RefBrancheNormal, Nothing)
        AjouteChild(sNormalZ, RefBrancheNormal, Nothing)
    End Sub

    'Correction BUG#1264
    Private Sub ArbreTrousRapport_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' If an assignment fails, it is skipped and the remaining sizes are still applied.
        On Error Resume Next
        ListeTrous.Height = Me.Height
        ' Converting to twips and back cancels out, so each size is a plain fraction of the
        ' control width. At 1000 px the tree gets about 444 px, and the report starts at about 456
        ' px and is about 538 px wide, which leaves a small gap between the two panes.
        ListeTrous.Width = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) * 0.443886))
        Rapport.Height = Me.Height
        Rapport.Width = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) * 0.5376884))
        Rapport.Left = CInt(VB6.TwipsToPixelsX(VB6.PixelsToTwipsX(Me.Width) * 0.4556113))
    End Sub
End Class
