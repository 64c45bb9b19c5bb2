' Shows the memory board. On load the form takes its position from the ini settings, builds one
' PictureBox per tile and lays the tiles out. Each tile click turns a tile face up; a matching
' pair stays up, a wrong pair is turned back by the timer, and when no hidden tile is left the
' game ends and the time is ranked in the scores file. Case1 and Case2 hold the indices of the
' face-up tiles awaiting comparison, -1 when empty. Img holds each tile's code: its first
' character is "X" while unmatched and "V" once matched, and the rest names the image file.
Option Strict On
Option Explicit On

Friend Class FenTableau

    '-------------------------------------------------------------
    ' chargement de la fenêtre du plateau
    '-------------------------------------------------------------
    Private Sub FenTableau_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Left = CInt(LitInit("FT_PosX"))
        Me.Top = CInt(LitInit("FT_PosY"))
        CreationGrille()
        DispositionGrille()
    End Sub

    '-------------------------------------------------------------
    ' création des cases, toutes face cachée
    '-------------------------------------------------------------
    Public Sub CreationGrille()
        ' Img is sized with Grille so the two arrays share indices, but its codes are filled
        ' elsewhere.
        ReDim Grille(Largeur * Hauteur - 1)
        ReDim Img(Largeur * Hauteur - 1)
        For i As Integer = 0 To Grille.Length - 1
            Grille(i) = New PictureBox()
            Grille(i).SizeMode = PictureBoxSizeMode.StretchImage
            Grille(i).Image = Image.FromFile(DosCase)
            AddHandler Grille(i).Click, AddressOf Case_Click
            Me.Controls.Add(Grille(i))
        Next i
        ' aucune case n'attend sa paire
        Temporisation.Enabled = False
        ' Resetting the timer and both indices keeps a pair pending on an earlier board from being
        ' turned back on these new tiles.
        Case1 = -1
        Case2 = -1
    End Sub

    '-------------------------------------------------------------
    ' disposition des cases selon la taille du carré
    '-------------------------------------------------------------
    Public Sub DispositionGrille()
        For i As Integer = 0 To Grille.Length - 1
            ' Tiles fill row by row: index i sits in column i Mod Largeur and row i \ Largeur,
            ' each cell Carre wide plus a Separ gap. On a 4-wide board, tile 15 is column 3, row
            ' 3, at x = Separ + 3 * (Carre + Separ).
            Grille(i).SetBounds(Separ + (i Mod Largeur) * (Carre + Separ), Separ + (i \ Largeur) * (Carre + Separ), Carre, Carre)
        Next i
        ' The client area adds one trailing gap after the last column and row, so the margin is
        ' Separ on every side.
        Me.ClientSize = New Size(Separ + Largeur * (Carre + Separ), Separ + Hauteur * (Carre + Separ))
        Me.Refresh()
    End Sub

    '-------------------------------------------------------------
    ' retournement d'une case
    '-------------------------------------------------------------
    Private Sub Case_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' The clicked tile is found by reference in Grille.
        Dim i As Integer = Array.IndexOf(Grille, eventSender)
        ' une paire différente attend la temporisation, ou la case est déjà face visible
        If Temporisation.Enabled Or i = Case1 Or Mid(Img(i), 1, 1) <> "X" Then
            Return
        End If

        ' A code such as "XL0001" loads DossImages & "L0001.png".
        Grille(i).Image = Image.FromFile(DossImages & Mid(Img(i), 2) & ".png")
        NbrCases += 1
        FenPrincipal.NombreCases.Text = NbrCases.ToString

        If Case1 = -1 Then
            Case1 = i
            Return
        End If
        Case2 = i
        ' Both codes still start with "X" here, so the comparison is on the image names alone; a
        ' mismatch leaves both face up until Temporisation_Tick.
        If Img(Case1) <> Img(Case2) Then
            Temporisation.Start()
            Return
        End If

        ' paire trouvée : les deux cases restent face visible
        Mid(Img(Case1), 1, 1) = "V"
        Mid(Img(Case2), 1, 1) = "V"
        Case1 = -1
        Case2 = -1
        ' The game ends only when no code starts with "X" any more.
        If Array.FindIndex(Img, Function(Ch) Mid(Ch, 1, 1) = "X") = -1 Then
            FinPartie()
        End If

    End Sub

    ''' <summary>
    ''' Runs once per mismatch: the timer disables itself first, then both tiles show the back again
    ''' and the pair slots are freed so clicks are accepted.
    ''' </summary>
    Private Sub Temporisation_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Temporisation.Tick
        Temporisation.Enabled = False
        Grille(Case1).Image = Image.FromFile(DosCase)
        Grille(Case2).Image = Image.FromFile(DosCase)
        Case1 = -1
        Case2 = -1
    End Sub

    '-------------------------------------------------------------
    ' fin de partie : enregistrement du score
    '-------------------------------------------------------------
    Private Sub FinPartie()

        Termine = "Fin"
        FenPrincipal.Chrono.Enabled = False
        FenPrincipal.BtnPause.Enabled = False

        ' The scores line for a board is keyed by its size, e.g. "3x2".
        Dim Categ As String = Largeur.ToString & "x" & Hauteur.ToString
        Dim Score() As String = {ValChrono.ToString, NbrCases.ToString, TypImgAff}
        ' Blank lines are dropped, so an empty file gives an empty list.
        Dim Lignes As List(Of String) = Split(My.Computer.FileSystem.ReadAllText(FichScores), vbCrLf).Where(Function(Ch) Ch <> "").ToList()
        Dim k As Integer = Lignes.FindIndex(Function(Ch) Split(Ch, ",")(0) = Categ)
        If k = -1 Then
            ' A new line holds the score followed by nine empty slots of ",0,0,0", 31 fields in
            ' all.
            Lignes.Add(Categ & "," & Join(Score, ",") & Replace(Space(9), " ", ",0,0,0"))
        Else
            ' les dix emplacements sont classés par temps, le meilleur en premier ; "0" marque un emplacement vide
            Dim enreg As New List(Of String)(Split(Lignes(k), ","))
            Dim j As Integer = 0
            ' Walks past filled slots whose time is no greater than this one, so equal times keep
            ' the earlier score first. For example, with "3x2,30,6,L,..." and ValChrono 20, j
            ' stays 0.
            While j < 10 AndAlso enreg(j * 3 + 1) <> "0" AndAlso CInt(enreg(j * 3 + 1)) <= ValChrono
                j += 1
            End While
            enreg.InsertRange(j * 3 + 1, Score)
            ' Inserting three fields pushes the old tenth slot past field 30, and keeping 31
            ' fields drops it. A time worse than all ten (j = 10) lands past field 30 and is
            ' dropped the same way.
            Lignes(k) = Join(enreg.GetRange(0, 31).ToArray(), ",")
        End If
        ' Lines are rejoined without a final line break.
        My.Computer.FileSystem.WriteAllText(FichScores, Join(Lignes.ToArray(), vbCrLf), False)

        FenPrincipal.LitScores()
        AffScores(TxtMsg("TitreScores"), Categ)

    End Sub

End Class
