Imports VB = Microsoft.VisualBasic

Public Class RenbeNia

    Private FIC_INI As String
    Private CFG_CONFIG As String

    ' ------------------------------------------------------------------------
    ' ------------------------------------------------------------------------
    ' ------------------------------------------------------------------------
    ' ------------------------------------------------------------------------
    '
    '                               UTILITAIRES DE GESTION DU FICHIER DE CONFIG
    '
    ' ------------------------------------------------------------------------
    ' ------------------------------------------------------------------------
    ' ------------------------------------------------------------------------
    ' ------------------------------------------------------------------------




    ' -----------------------------------------------------------------------
    ' Procedure d'affectation 
    ' -----------------------------------------------------------------------
    Public Sub AffecteFicIni(ByVal NomFichier As String)

        FIC_INI = NomFichier

    End Sub



    ' -----------------------------------------------------------------------
    ' -----------------------------------------------------------------------
    ' Procedure de lecture dans le fichier config
    ' -----------------------------------------------------------------------
    ' -----------------------------------------------------------------------
    Private Function lectureINI(ByRef Rubrique As String, ByRef Clef As String) As String

        Dim R_rubrique As String
        Dim R_cle As String
        Dim DebutLigne1 As Object
        Dim DebutCle As Object
        Dim finligne As Integer
        Dim FinRubrique As Integer


        lectureINI = Nothing

        ' --> on se place avant le debut de ligne de la clef datee
        R_rubrique = Rubrique
        R_rubrique = ("[" & R_rubrique) + "]"

        DebutLigne1 = InStr(1, CFG_CONFIG, R_rubrique)
        If DebutLigne1 = 0 Then

            lectureINI = Nothing
            Exit Function

        End If

        DebutLigne1 = DebutLigne1 + Len(R_rubrique) + 2


        ' --> la clef commence une ligne de la rubrique, avant la rubrique suivante
        R_cle = vbLf + Clef + "="

        FinRubrique = InStr(DebutLigne1 - 1, CFG_CONFIG + vbLf + "[", vbLf + "[")
        DebutCle = InStr(DebutLigne1 - 1, Strings.Left(CFG_CONFIG, FinRubrique), R_cle)
        If DebutCle <> 0 Then

            DebutCle = DebutCle + Len(R_cle)
            finligne = InStr(DebutCle, CFG_CONFIG, vbCr)

        Else

            DebutCle = 0
            finligne = 0

        End If

        If DebutCle > DebutLigne1 Then

            lectureINI = Mid(CFG_CONFIG, DebutCle, finligne - DebutCle)

        Else

            lectureINI = Nothing

        End If

        Exit Function

    End Function






    ' -----------------------------------------------------------------------
    ' -----------------------------------------------------------------------
    ' Procedure d'ecriture dans le fichier config
    ' -----------------------------------------------------------------------
    ' -----------------------------------------------------------------------
    Private Sub EcritureINI(ByRef Rubrique As String, ByRef Clef As String, ByRef Param As String)

        Dim R_rubrique As String
        Dim R_cle As String
        Dim dim_clef As Integer
        Dim Debut_clef As Integer
        Dim Fin_rubrique As Integer

        Dim Chaine As Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString
        Dim bTraite As Boolean


        Chaine = New Microsoft.VisualBasic.Compatibility.VB6.FixedLengthString(1)


        ' --> on se place avant le debut de ligne de la clef datee
        R_rubrique = Rubrique
        R_rubrique = ("[" & R_rubrique) + "]"

        R_cle = Clef + "="

        If InStr(1, CFG_CONFIG, R_rubrique) <> 0 Then

            Debut_clef = InStr(1, CFG_CONFIG, R_rubrique) + Len(R_rubrique) + 2

            ' --> la clef commence une ligne de la rubrique, avant la rubrique suivante
            Fin_rubrique = InStr(Debut_clef - 1, CFG_CONFIG + vbLf + "[", vbLf + "[")

            If InStr(Debut_clef - 1, Strings.Left(CFG_CONFIG, Fin_rubrique), vbLf + R_cle) <> 0 Then

                Debut_clef = InStr(Debut_clef - 1, CFG_CONFIG, vbLf + R_cle) + Len(R_cle) + 1
                dim_clef = InStr(Debut_clef, CFG_CONFIG, vbCr)

                CFG_CONFIG = Strings.Left(CFG_CONFIG, Debut_clef - 1) + Param + Mid(CFG_CONFIG, dim_clef)

            Else

                ' ---> on cherche la premiere rubrique suivante
                ' ---> on place ici le parametre
                Debut_clef = InStr(Debut_clef, CFG_CONFIG, "[", CompareMethod.Text)

                If Debut_clef = 0 Then

                    dim_clef = Len(CFG_CONFIG)

                    bTraite = False
                    Do

                        Chaine.Value = Mid(CFG_CONFIG, dim_clef - 1, 1)

                        If Chaine.Value <> vbLf And Chaine.Value <> vbCr Then

                            bTraite = True

                        End If

                        dim_clef = dim_clef - 1

                    Loop Until bTraite = True

                    CFG_CONFIG = Strings.Left(CFG_CONFIG, dim_clef) + vbCrLf + R_cle + Param + vbCrLf

                Else

                    dim_clef = Debut_clef
                    bTraite = False
                    Do

                        Chaine.Value = Mid(CFG_CONFIG, dim_clef - 1, 1)

                        If Chaine.Value <> vbLf And Chaine.Value <> vbCr Then

                            bTraite = True

                        End If

                        dim_clef = dim_clef - 1

                    Loop Until bTraite = True

                    CFG_CONFIG = Strings.Left(CFG_CONFIG, dim_clef) + vbCrLf + R_cle + Param + vbCrLf + vbCrLf + Mid(CFG_CONFIG, Debut_clef)

                End If


            End If

        Else

            CFG_CONFIG = CFG_CONFIG + vbCrLf + vbCrLf + R_rubrique + vbCrLf + R_cle + Param + vbCrLf

        End If

        bTraite = False
        dim_clef = Len(CFG_CONFIG)

        Do

            Chaine.Value = Mid(CFG_CONFIG, dim_clef - 1, 1)

            If Chaine.Value <> vbLf And Chaine.Value <> vbCr Then

                bTraite = True

            End If

            dim_clef = dim_clef - 1

        Loop Until bTraite = True

        CFG_CONFIG = Strings.Left(CFG_CONFIG, dim_clef) + vbCrLf

        Exit Sub


    End Sub


    ' ----------------------------------------------------------------------
    ' ----------------------------------------------------------------------
    ' Procedure locale de mise a jour du fichier de config
    ' ----------------------------------------------------------------------
    ' ----------------------------------------------------------------------
    Private Sub Ecriture_Fichier_ini()

        Dim cle As Short

        cle = FreeFile()
        FileOpen(cle, FIC_INI, OpenMode.Output)

        PrintLine(cle, CFG_CONFIG)
        FileClose(cle)


    End Sub
    ' -----------------------------------------------------------------------



    ' ----------------------------------------------------------------------
    ' ----------------------------------------------------------------------
    ' Procedure d'initialisation du Fichier de config à partir du fichier INI
    ' -----------------------------------------------------------------------
    ' -----------------------------------------------------------------------
    Public Sub Lecture_Fichier_INI()

        Dim cle As Short
        Dim CFG_CONFIG_LUE As String = Nothing
        Dim CHAINE_LUE As String = Nothing

        If Dir(FIC_INI) = Nothing Then

            CFG_CONFIG = "Initialisation file, please do not edit" + vbCrLf + _
                         "---------------------------------------------------" + vbCrLf

            Ecriture_Fichier_ini()
            CFG_CONFIG = Nothing

        End If

        cle = FreeFile()
        FileOpen(cle, FIC_INI, OpenMode.Input)

        Do While EOF(cle) = False ' Loop until end of file.

            CHAINE_LUE = LineInput(cle) ' Read line of data.

            If VB.Left(CHAINE_LUE, 1) <> "#" Then

                CFG_CONFIG_LUE = CFG_CONFIG_LUE + CHAINE_LUE + vbCrLf

            End If

        Loop

        FileClose(cle)

        ' La variable en memoire est deversée dans le fichier config !!!
        CFG_CONFIG = CFG_CONFIG_LUE
        CFG_CONFIG_LUE = Nothing

    End Sub


    ' -----------------------------------------------------------------------
    ' Procedures de gestion de couleur dans les fichiers ini
    ' -----------------------------------------------------------------------
    Public Sub GetINICouleurRGB(ByRef RedClef As String, ByRef GreenClef As String, ByRef BlueClef As String _
                        , ByRef Red As Single, ByRef Green As Single, ByRef Blue As Single)

        Dim ChaineRetour As String

        ChaineRetour = lectureINI("CONFIG", RedClef)

        If ChaineRetour = Nothing Then

            EcritureINI("CONFIG", RedClef, Trim(Str(Red)))
            Ecriture_Fichier_ini()

        Else

            Red = Val(ChaineRetour)

        End If

        ChaineRetour = lectureINI("CONFIG", GreenClef)

        If ChaineRetour = Nothing Then

            EcritureINI("CONFIG", GreenClef, Trim(Str(Green)))
            Ecriture_Fichier_ini()

        Else

            Green = Val(ChaineRetour)

        End If

        ChaineRetour = lectureINI("CONFIG", BlueClef)

        If ChaineRetour = Nothing Then

            EcritureINI("CONFIG", BlueClef, Trim(Str(Blue)))
            Ecriture_Fichier_ini()

        Else

            Blue = Val(ChaineRetour)

        End If

    End Sub

    Public Sub PutINICouleurRGB(ByVal RedClef As String, ByVal GreenClef As String, ByVal BlueClef As String _
                        , ByVal Red As Single, ByVal Green As Single, ByVal Blue As Single)

        EcritureINI("CONFIG", RedClef, Trim(Str(Red)))

        EcritureINI("CONFIG", GreenClef, Trim(Str(Green)))

        EcritureINI("CONFIG", BlueClef, Trim(Str(Blue)))

        Ecriture_Fichier_ini()

    End Sub
    ' -----------------------------------------------------------------------


    ' -----------------------------------------------------------------------
    ' Procedures de gestion des Integers dans les fichiers ini
    ' -----------------------------------------------------------------------
    Public Function GetIntegerIniValue(ByVal Sclef As String, ByVal DefaultValue As Short) As Short

        Dim reponse As string

        reponse = lectureINI("CONFIG", Sclef)

        If reponse = Nothing Then

            EcritureINI("CONFIG", Sclef, Trim(Str(DefaultValue)))
            Ecriture_Fichier_ini()

            GetIntegerIniValue = DefaultValue

        else

            GetIntegerIniValue = Val(reponse)

        end if


    End Function

    Public Sub PutIntegerIniValue(ByVal Sclef As String, ByVal Value As Short)

        EcritureINI("CONFIG", Sclef, Trim(Str(Value)))
        Ecriture_Fichier_ini()

    End Sub
    ' -----------------------------------------------------------------------

    ' -----------------------------------------------------------------------
    ' Procedures de gestion des Strings dans les fichiers ini
    ' -----------------------------------------------------------------------
    Public Function GetStringIniValue(ByVal Sclef As String, ByVal DefaultValue As String) As String

        Dim reponse As string

        reponse = lectureINI("CONFIG", Sclef)

        If reponse = Nothing Then

            EcritureINI("CONFIG", Sclef,DefaultValue)
            Ecriture_Fichier_ini()

            GetStringIniValue = DefaultValue

        else

            GetStringIniValue = reponse

         end if

    End Function

    Public Sub PutStringIniValue(ByVal Sclef As String, ByVal Value As String)

        EcritureINI("CONFIG", Sclef, Value)
        Ecriture_Fichier_ini()

    End Sub
    ' -----------------------------------------------------------------------


End Class
