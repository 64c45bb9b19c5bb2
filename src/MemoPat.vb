''' <summary>
''' Holds the game's shared state as public module fields: timer counters, grid size, the grid's
''' PictureBoxes and image names, and the selected cells Case1 and Case2, which start at -1. It also
''' formats the best-scores list for a message box. AffScores reads the scores file, finds the line
''' for the requested category, and pads each entry into columns, using NumScore for the rank and
''' AffChrono for the time.
''' </summary>
Module MemoPat

#Region "Déclaration des variables"

    Public ValChrono, TopChrono, TenChrono As Integer
    Public NbrCases, Hauteur, Largeur, Carre As Integer
    Public TypImgAff As String
    Public Grille() As PictureBox, Img() As String
    Public Termine As String
    Public DossImages As String

    Public Const Separ As Integer = 4
    Public Const BaseTempo As Integer = 300
    Public DosCase As String = Application.ProductName & ".jpg"
    Public FichEnCours As String = Application.ProductName & ".dat"
    Public FichScores As String = Application.ProductName & ".sco"

    Public Init As Boolean = True

    Public Case1 As Integer = -1
    Public Case2 As Integer = -1

#End Region

#Region "Affichage des tentatives"

    '********************************************************
    '*** Affichage des meilleurs scores ****************
    '********************************************************
    Public Sub AffScores(Titre As String, Categ As String)

        Dim Fich As String()
        ' Each line is comma-separated: a category name, then ten triples of time in seconds, cell
        ' count and image type.
        Fich = Split(My.Computer.FileSystem.ReadAllText(FichScores), vbNewLine)

        Dim TxtScores As String = Space(16) + TxtMsg("Temps") + Space(15) + TxtMsg("Cases") + Space(15) + TxtMsg("LblImg") + vbNewLine + vbNewLine
        Dim LigneEntree As String()
        For i As Integer = 0 To Fich.Length - 1
            LigneEntree = Split(Fich(i), ",")
            If LigneEntree(0) = Categ Then
                For j As Integer = 0 To 9
                    ' A time of "0" marks an empty slot, which is left out of the list.
                    If LigneEntree(j * 3 + 1) <> "0" Then
                        ' The padding shrinks as the value gets longer, so the following column
                        ' starts at the same place on every row.
                        TxtScores += NumScore(j + 1) + AffChrono(CInt(LigneEntree(j * 3 + 1))) + Space(21 - Len(LigneEntree(j * 3 + 2))) + LigneEntree(j * 3 + 2)
                        TxtScores += Space(18 - Len(LigneEntree(j * 3 + 2))) + TxtMsg("Img" & LigneEntree(j * 3 + 3)) + vbNewLine
                    End If
                Next
            End If
        Next

        MsgBox(TxtScores, , Categ + " - " + Titre)

    End Sub

    Private Function NumScore(Nbr As Integer) As String

        ' Two-digit ranks get two fewer leading spaces, so ranks 9 and 10 end in the same column.
        If Nbr > 9 Then
            Return Space(4) + CStr(Nbr) + Space(10)
        End If
        Return Space(6) + CStr(Nbr) + Space(10)

    End Function

    '---- Conversion nombre de secondes en MM:SS -------------------------------------------------------------------
    Public Function AffChrono(Valeur As Integer) As String

        Dim Minutes As Integer
        ' Valeur / 60 is a floating-point division that Int truncates. For 125 seconds, Minutes is
        ' 2 and the remainder is 5, giving "02:05".
        Minutes = Int(Valeur / 60)
        Return Format(Minutes, "00") + ":" + Format(Valeur - Minutes * 60, "00")

    End Function

#End Region

End Module
