' Main window of a picture-pair memory game. Initialisations reads settings with LitInit, fills
' the size lists, and restores an unfinished game through Charger. BtnNouvelle_Click rebuilds the
' board on FenTableau and deals pairs of image names into Img. Chrono_Tick counts elapsed time and
' compares it against the scores read by LitScores. The game state (Grille, Img, Case1, Termine,
' ValChrono, NbrCases) is shared with FenTableau, and BtnQuitter_Click writes it in the line order
' that Charger reads back.
Option Strict On
Option Explicit On

Imports System.Collections.ObjectModel

Friend Class FenPrincipal

    Private Sub Btn_APropos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnVersion.Click
        AffAide()
    End Sub

    ''' <summary>
    ''' The labels are rebuilt only after the modal dialog has closed.
    ''' </summary>
    Private Sub AffAide()
        FenVersion.ShowDialog()
        MajLibelles()
    End Sub
    '-------------------------------------------------------------
    ' chargement de la fenétre
    '-------------------------------------------------------------
    Private Sub FenPrincipal_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Initialisations()
        ' The version window opens by itself at start-up only when the Démarrage setting holds
        ' VersionDem.
        If LitInit("Démarrage") = "VersionDem" Then
            AffAide()
        End If
    End Sub

    '-------------------------------------------------------------
    ' Initialisations
    '-------------------------------------------------------------
    Private Sub Initialisations()

        InitialisationsDebutApplication()

        ' Initialisation du générateur de nombres aléatoires
        Randomize()

        ' Libellés traduits
        MajLibelles()

        ' prépare les variables de fonctionnement
        DossImages = LitInit("DossImg")
        DureeAff.Value = CInt(LitInit("DureeAff"))
        ' The timer interval is the slider position times BaseTempo milliseconds, so a position of
        ' 3 gives three times BaseTempo.
        FenTableau.Temporisation.Interval = DureeAff.Value * BaseTempo

        Dim ValInit() As String
        Dim i As Integer
        ' The stored list is comma-separated. The loop runs from 1 to Length and reads index i-1,
        ' so every element becomes an item, and an empty setting adds one empty item.
        ValInit = Split(LitInit("LstHaut"), ",")
        For i = 1 To ValInit.Length
            LstHauteur.Items.Add(ValInit(i - 1))
        Next i
        LstHauteur.Text = LitInit("Hauteur")
        ' CInt throws if the stored height is not numeric. The same holds for the width below.
        Hauteur = CInt(LstHauteur.Text)
        ValInit = Split(LitInit("LstLarg"), ",")
        For i = 1 To ValInit.Length
            LstLargeur.Items.Add(ValInit(i - 1))
        Next i
        LstLargeur.Text = LitInit("Largeur")
        Largeur = CInt(LstLargeur.Text)
        ' The colour is kept as an OLE integer, the same form BtnCouleur_Click writes back with
        ' ToOle.
        BtnCouleur.BackColor = ColorTranslator.FromOle(CInt(LitInit("Couleur")))
        FenTableau.BackColor = BtnCouleur.BackColor
        ' The Carré setting is an index string, which SelectCarre maps to a pixel size.
        SelectCarre(LitInit("Carré"))

        ' création du plateau de jeu
        FenTableau.Show()
        ' Showing the form once raises its Load event. It is hidden again at once, so the board
        ' only appears on a new game or a resume.
        FenTableau.Hide()
        Charger()
        ' Until Init is False, ModifTailleGrille ignores the SelectedIndexChanged raised when
        ' MajLibelles sets LstCarre.Text.
        Init = False
    End Sub

    '-------------------------------------------------------------
    ' Libellés traduits
    '-------------------------------------------------------------

    Private Sub MajLibelles()

        InitialisationsLibellesApplication()

        LstCarre.Items.Clear()
        LstCarre.Items.Add(TxtMsg("CarréTrèsPetit"))
        LstCarre.Items.Add(TxtMsg("CarréPetit"))
        LstCarre.Items.Add(TxtMsg("CarréMoyen"))
        LstCarre.Items.Add(TxtMsg("CarréGrand"))
        LstCarre.Items.Add(TxtMsg("CarréTrèsGrand"))
        ' The stored Carré index picks the item, so it must lie between 0 and 4 or Items.Item
        ' throws.
        LstCarre.Text = LstCarre.Items.Item(CInt(LitInit("Carré"))).ToString

        LstImg.Items.Clear()
        LstImg.Items.Add(TxtMsg("ImgA"))
        LstImg.Items.Add(TxtMsg("ImgL"))
        LstImg.Items.Add(TxtMsg("ImgD"))
        LstImg.Items.Add(TxtMsg("ImgS"))
        LstImg.Items.Add(TxtMsg("ImgC"))
        LstImg.Items.Add(TxtMsg("Img*"))
        ' InStr gives the 1-based position of the stored code letter in "ALDSC*", and subtracting
        ' 1 gives the list index, so "D" gives 3 and then item 2. A letter not in the string gives
        ' -1 and throws.
        LstImg.Text = LstImg.Items.Item(InStr("ALDSC*", LitInit("Images"), CompareMethod.Binary) - 1).ToString

        LblChrono.Text = TxtMsg("LblChrono")
        ToolTip.SetToolTip(Chronometre, TxtMsg("IB_Chrono"))

        LblMeilleur.Text = TxtMsg("LblMeilleur")
        ToolTip.SetToolTip(MeilleurTemps, TxtMsg("IB_Meilleur"))

        LblCases.Text = TxtMsg("LblCases")
        ToolTip.SetToolTip(NombreCases, TxtMsg("IB_NbrCases"))

        LblHauteur.Text = TxtMsg("LblHaut")
        ToolTip.SetToolTip(LstHauteur, TxtMsg("IB_Hauteur"))
        LblLargeur.Text = TxtMsg("LblLarg")
        ToolTip.SetToolTip(LstLargeur, TxtMsg("IB_Largeur"))
        LblCouleur.Text = TxtMsg("LblCouleur")
        ToolTip.SetToolTip(BtnCouleur, TxtMsg("IB_Couleur"))

        LblCarre.Text = TxtMsg("LblCarré")
        ToolTip.SetToolTip(LstCarre, TxtMsg("IB_Carré"))
        LblImg.Text = TxtMsg("LblImg")
        ToolTip.SetToolTip(LstImg, TxtMsg("IB_Images"))

        BtnNouvelle.Text = TxtMsg("Tirage")
        ToolTip.SetToolTip(BtnNouvelle, TxtMsg("IB_Tirage"))

        ' The button starts as Reprise, and BtnPause_Click compares against the Pause text to
        ' decide which way to toggle.
        BtnPause.Text = TxtMsg("Reprise")
        ToolTip.SetToolTip(BtnPause, TxtMsg("IB_Pause"))

        BtnRaZ.Text = TxtMsg("RàZ")
        ToolTip.SetToolTip(BtnRaZ, TxtMsg("RAZ"))


        BtnScores.Text = TxtMsg("Scores")
        ToolTip.SetToolTip(BtnScores, TxtMsg("IB_Scores"))

        LblDuréeAff.Text = TxtMsg("DuréeAff")
        ToolTip.SetToolTip(DureeAff, TxtMsg("IB_DuréeAff"))

    End Sub

    '-------------------------------------------------------------
    ' stockage de la dimension du côté du carré
    '-------------------------------------------------------------
    Private Sub SelectCarre(ByVal Val As String)

        Dim ValInit() As String
        ValInit = Split(LitInit("LstTailles"), ",")
        ' Val indexes the comma-separated LstTailles setting, so "2" selects its third entry.
        Carre = CInt(ValInit(CInt(Val)))

    End Sub
    '-------------------------------------------------------------
    ' Chargement de la dernière partie si elle n'est pas terminée
    '-------------------------------------------------------------
    Private Sub Charger()
        ' The saved file holds, line by line: Termine, elapsed time, pairs count, image type,
        ' Case1, then one line per square.
        If My.Computer.FileSystem.FileExists(FichEnCours) = True Then
            Dim ValInit() As String
            ValInit = Split(My.Computer.FileSystem.ReadAllText(FichEnCours), vbCrLf)
            Termine = ValInit(0)
            If Termine <> "Fin" Then
                ValChrono = CInt(ValInit(1))
                Chronometre.Text = AffChrono(ValChrono)
                NbrCases = CInt(ValInit(2))
                NombreCases.Text = NbrCases.ToString
                TypImgAff = ValInit(3)
                Case1 = CInt(ValInit(4))
                For i As Integer = 0 To Grille.Length - 1
                    Img(i) = ValInit(i + 5)
                    ' A leading "X" marks a face-down square, which shows DosCase. Otherwise the
                    ' name after the first character plus ".png" is loaded from DossImages.
                    If Mid(ValInit(i + 5), 1, 1) = "X" Then
                        Grille(i).Image = Image.FromFile(DosCase)
                    Else
                        Grille(i).Image = Image.FromFile(DossImages & Mid(Img(i), 2) & ".png")
                    End If
                Next i
                ' Case1 holds a square index, or -1 for none. When it is set, that square shows
                ' its face picture even though its Img entry still starts with "X".
                If Case1 > -1 Then
                    Grille(Case1).Image = Image.FromFile(DossImages & Mid(Img(Case1), 2) & ".png")
                End If
            Else
                ' la partie est finie donc les boutons doivent être désactivés
                BtnPause.Enabled = False
            End If
            LitScores()
            ' A restored game stays paused until BtnPause resumes the timer.
            Chrono.Enabled = False
        End If
    End Sub

    '-------------------------------------------------------------
    ' Arrêt du programme
    '-------------------------------------------------------------
    Private Sub FenPrincipal_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The board closes first, then the settings are written. Closing the window by other means
        ' reaches this handler without writing the game file.
        FenTableau.Close()

        '-- Mise à jour du fichier .ini
        SauvegardeParametresIni()

    End Sub

    Private Sub BtnQuitter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnQuitter.Click

        ' Answering No cancels the exit, so neither the positions nor the game are saved.
        If MsgBox(TxtMsg("Quitter"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.No Then
            Return
        End If

        EcritInit("FT_PosX", FenTableau.Left.ToString)
        EcritInit("FT_PosY", FenTableau.Top.ToString)

        ' sauvegarde de la partie en cours
        Dim sauvegarde As String
        ' The fields are written in the order Charger reads them. The trailing vbCrLf leaves an
        ' empty last element after the squares, which Charger never reads.
        sauvegarde = Termine + vbCrLf + CStr(ValChrono) + vbCrLf + CStr(NbrCases) + vbCrLf + TypImgAff + vbCrLf + CStr(Case1) + vbCrLf
        For j As Integer = 0 To Grille.Length - 1
            sauvegarde = sauvegarde & Img(j) & vbCrLf
        Next j
        My.Computer.FileSystem.WriteAllText(FichEnCours, sauvegarde, False)

        ' Closing raises FormClosed, which saves the ini settings.
        Me.Close()

    End Sub

    '-------------------------------------------------------------
    ' Pause/Reprise
    '-------------------------------------------------------------
    Private Sub BtnPause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnPause.Click

        ' The current caption is the state. Pause means the game is running, so the click hides
        ' the board and stops the timer.
        If BtnPause.Text = TxtMsg("Pause") Then
            BtnPause.Text = TxtMsg("Reprise")
            FenTableau.Hide()
            Chrono.Enabled = False
        Else
            BtnPause.Text = TxtMsg("Pause")
            FenTableau.Show()
            Chrono.Enabled = True
        End If

    End Sub


    Private Sub BtnRAZ_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnRaZ.Click

        If MsgBox(TxtMsg("RAZ"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.No Then
            Return
        End If
        ' Emptying the file makes LitScores find no matching row, so no best time is shown.
        My.Computer.FileSystem.WriteAllText(FichScores, "", False)

    End Sub

    Private Sub BtnNouvelle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnNouvelle.Click

        If MsgBox(TxtMsg("Jouer"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.Critical) = MsgBoxResult.No Then
            Return
        End If
        EcritInit("Hauteur", LstHauteur.Text)
        EcritInit("Largeur", LstLargeur.Text)
        ' This reverses the mapping in MajLibelles: list index 2 becomes position 3, which is "D".
        EcritInit("Images", Mid("ALDSC*", LstImg.Items.IndexOf(LstImg.Text) + 1, 1))

        Dim filtre As String
        Dim imagechoix As ReadOnlyCollection(Of String)
        Dim choix() As Integer
        Dim zone, zone1, zone2 As Integer

        ' désactivation du plateau
        For i As Integer = 0 To Grille.Length - 1
            ' The old squares and their pictures are released before CreationGrille builds the grid
            ' for the new size.
            Grille(i).Image.Dispose()
            ' Each square's picture is disposed before the control itself, so every square must
            ' hold an image here.
            Grille(i).Dispose()
            Img(i) = ""
        Next i

        Largeur = CInt(LstLargeur.Text)
        Hauteur = CInt(LstHauteur.Text)

        ' Largeur and Hauteur must be updated before CreationGrille builds the squares for the new
        ' size.
        FenTableau.CreationGrille()
        FenTableau.DispositionGrille()

        ' collecte des visages à présenter
        Select Case LstImg.Items.IndexOf(LstImg.Text)
            Case 0
                'choix aléatoire
                Select Case CInt(Int(4 * Rnd() + 1))
                    Case 1
                        TypImgAff = "L"
                    Case 2
                        TypImgAff = "D"
                    Case 3
                        TypImgAff = "S"
                    Case 4
                        TypImgAff = "C"
                End Select
            Case 1
                TypImgAff = "L"
            Case 2
                TypImgAff = "D"
            Case 3
                TypImgAff = "S"
            Case 4
                TypImgAff = "C"
            Case 5
                TypImgAff = "*"
        End Select

        filtre = TypImgAff & "*"
        ' The filter is the type letter plus "*", so "L" matches files starting with L, and "*"
        ' gives "**", which matches every file.
        imagechoix = My.Computer.FileSystem.GetFiles(DossImages, FileIO.SearchOption.SearchTopLevelOnly, New String() {filtre})
        ' ReDim with Count creates Count+1 slots. Only 0 to Count-1 are used, as flags for images
        ' already dealt.
        ReDim choix(imagechoix.Count)

        ' preparation des cases index de cases déjà jouées
        For i As Integer = 0 To Img.Length - 1
            Img(i) = ""
        Next i

        ' Each pass deals one pair. CInt rounds Grille.Length / 2, so 16 squares give 8 pairs.
        For i As Integer = 0 To CInt(Grille.Length / 2) - 1
            zone = CInt(Int(imagechoix.Count * Rnd()))
            ' From a random start, the search steps forward and wraps to the next unused image.
            ' There must be at least as many files as pairs for this search to end.
            While choix(zone) > 0
                zone += 1
                If zone = imagechoix.Count Then
                    zone = 0
                End If
            End While
            choix(zone) = 1
            zone1 = CInt(Int(Grille.Length * Rnd()))
            ' The first free square is found by the same wrapping search.
            While Img(zone1) <> ""
                zone1 += 1
                If zone1 = Grille.Length Then
                    zone1 = 0
                End If
            End While
            zone2 = CInt(Int(Grille.Length * Rnd()))
            ' zone1 is still empty at this point, so it is excluded explicitly to keep the two
            ' squares of a pair distinct.
            While Img(zone2) <> "" Or zone1 = zone2
                zone2 += 1
                If zone2 = Grille.Length Then
                    zone2 = 0
                End If
            End While
            ' Both squares get "X" plus the first five characters of the file name. For example,
            ' "L0012.png" gives "XL0012", and Charger later loads "L0012" + ".png". Matching
            ' strings identify a pair.
            Img(zone1) = "X" & Mid(My.Computer.FileSystem.GetName(imagechoix(zone)), 1, 5)
            Img(zone2) = Img(zone1)
        Next i

        Termine = ""
        BtnPause.Enabled = True
        BtnPause.Text = TxtMsg("Pause")
        ValChrono = 0
        NbrCases = 0
        NombreCases.Text = NbrCases.ToString
        ' Green is the starting colour. Chrono_Tick turns it orange, then red, as the best times
        ' are reached.
        MeilleurTemps.ForeColor = Color.Green

        LitScores()

        Chrono.Enabled = True
        FenTableau.Show()

    End Sub

    Public Sub LitScores()

        Dim ValInit() As String
        ' Each line is a comma record whose first field is "WidthxHeight". Field 1 holds the best
        ' time and the 29th field holds TenChrono. If several lines match, the last one wins. A
        ' matching line with fewer fields throws.
        ValInit = Split(My.Computer.FileSystem.ReadAllText(FichScores), vbCrLf)
        Dim enreg() As String = Nothing
        TopChrono = 0 : TenChrono = 0
        MeilleurTemps.Text = ""
        For k As Integer = 0 To ValInit.Length - 1
            enreg = Split(ValInit(k), ",")
            If enreg(0) = Largeur.ToString & "x" & Hauteur.ToString Then
                TopChrono = CInt(enreg(1))
                TenChrono = CInt(enreg(28))
                MeilleurTemps.Text = AffChrono(TopChrono)
            End If
        Next k

    End Sub

    Private Sub BtnScores_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BtnScores.Click

        AffScores(TxtMsg("TitreScores"), LstLargeur.Text & "x" & LstHauteur.Text)

    End Sub

    Private Sub Chrono_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Chrono.Tick

        ValChrono += 1
        Chronometre.Text = AffChrono(ValChrono)
        ' A value of zero means no record exists. The red test runs second, so it overrides orange
        ' once TenChrono is reached.
        If TopChrono > 0 And ValChrono >= TopChrono Then
            MeilleurTemps.ForeColor = Color.Orange
        End If
        If TenChrono > 0 And ValChrono >= TenChrono Then
            MeilleurTemps.ForeColor = Color.Red
        End If

    End Sub

    Private Sub FenReaff(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.MouseClick
        FenTableau.BringToFront()
        Me.BringToFront() ' permet de se greffer sur Windows
        Me.Focus()  ' le rend visuel par dessus l'autre fenêtre
    End Sub

    Private Sub ModifTailleGrille(ByVal sender As Object, ByVal e As EventArgs) Handles LstCarre.SelectedIndexChanged
        If Init = False Then
            ' The selected position is passed as a string because SelectCarre takes the same form
            ' stored in the ini. The grid is then laid out again and the choice saved.
            SelectCarre(LstCarre.Items.IndexOf(LstCarre.Text).ToString)
            FenTableau.DispositionGrille()
            EcritInit("Carré", LstCarre.Items.IndexOf(LstCarre.Text).ToString)
        End If
    End Sub
    Private Sub DureeAff_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles DureeAff.Scroll
        EcritInit("DureeAff", DureeAff.Value.ToString)
        ' This uses the same formula as Initialisations, so a change takes effect on the running
        ' board at once.
        FenTableau.Temporisation.Interval = DureeAff.Value * BaseTempo
    End Sub

    Private Sub BtnCouleur_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnCouleur.Click

        ChoixCouleur.Color = BtnCouleur.BackColor

        ' Cancel leaves both the button colour and the board colour unchanged.
        If ChoixCouleur.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        BtnCouleur.BackColor = ChoixCouleur.Color
        FenTableau.BackColor = BtnCouleur.BackColor

        EcritInit("Couleur", ColorTranslator.ToOle(BtnCouleur.BackColor).ToString)

    End Sub

End Class
