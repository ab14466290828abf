Imports Xunit

''' <summary>
''' Tests three classes. clsCombinazioni lists permutations of letters. clsPassoIndietro keeps a
''' bounded history of 81-cell snapshots for stepping back and forward. clsSudoku checks placements
''' and solves grids. Grids are built from text with givens stored as negative digits, and the
''' solver tests read that sign.
''' </summary>
Public Class CombinazioniTests
    <Fact>
    Public Sub PermutationsInLexicographicOrder()
        Dim comb As New clsCombinazioni
        Dim uscite As New List(Of String) From {comb.Prima(3)}
        Do
            uscite.Add(comb.Successiva())
        Loop Until uscite.Last() = ""
        Assert.Equal({"ABC", "ACB", "BAC", "BCA", "CAB", "CBA", ""}, uscite)
    End Sub
End Class

Public Class PassoIndietroTests
    ''' <summary>
    ''' Each snapshot holds valore + i in cell i, so the snapshot stored with 200 has 280 in cell
    ''' 80.
    ''' </summary>
    Private Sub Memorizza(passi As clsPassoIndietro, valore As Integer)
        passi.StatoInserimentoON()
        For i = 0 To 80
            passi(i) = valore + i
        Next
        passi.StatoInserimentoOFF()
    End Sub

    Private Sub Verifica(passi As clsPassoIndietro, corrente As Boolean, precedente As Boolean, successivo As Boolean)
        Assert.Equal(corrente, passi.EsisteCorrente())
        Assert.Equal(precedente, passi.EsistePrecedente())
        Assert.Equal(successivo, passi.EsisteSuccessivo())
        Assert.True(passi.EsisteSpazio())
    End Sub

    <Fact>
    Public Sub StepsBackAndForwardThroughSnapshots()
        Dim passi As New clsPassoIndietro
        Verifica(passi, False, False, False)
        Memorizza(passi, 100)
        Verifica(passi, True, False, False)
        Memorizza(passi, 200)
        Verifica(passi, True, True, False)
        Assert.Equal(280, passi.AryPassoCorrente(80))

        ' Stepping back keeps the newer snapshot, so a following one exists.
        passi.Precedente()
        Verifica(passi, True, False, True)
        Assert.Equal(100, passi.AryPassoCorrente(0))
        Assert.Equal(180, passi.AryPassoCorrente(80))

        passi.Successivo()
        Verifica(passi, True, True, False)
        Assert.Equal(200, passi.AryPassoCorrente(0))

        For passo = 3 To 9
            Memorizza(passi, passo)
        Next
        Assert.False(passi.EsisteSpazio())

        passi.Precedente()
        Assert.True(passi.EsisteSpazio())
        ' Storing after a step back drops the snapshot ahead and makes the new one current.
        Memorizza(passi, 10)
        Assert.False(passi.EsisteSuccessivo())
        Assert.Equal(10, passi.AryPassoCorrente(0))
    End Sub
End Class

Public Class SudokuSolverTests
    Private Function Griglia(righe As String) As clsSudoku
        Dim sudoku As New clsSudoku
        Dim celle = righe.Replace(" ", "").Replace("/", "")
        For i = 0 To 80
            ' Cell i is row i \ 9, column i Mod 9, so i = 10 is row 1, column 1; a given 5 is
            ' stored as -5.
            If celle(i) <> "."c Then sudoku(i \ 9, i Mod 9) = -Val(celle(i))
        Next
        Return sudoku
    End Function

    <Fact>
    Public Sub SolvesPuzzleKeepingGivens()
        Dim sudoku = Griglia("53..7.... / 6..195... / .98....6. / 8...6...3 / 4..8.3..1 / 7...2...6 / .6....28. / ...419..5 / ....8..79")
        Dim soluzione = "534678912672195348198342567859761423426853791713924856961537284287419635345286179"
        Assert.True(sudoku.TrovaSoluzione())
        For i = 0 To 80
            Assert.Equal(CInt(Val(soluzione(i))), Math.Abs(sudoku(i \ 9, i Mod 9)))
        Next
        ' Givens keep their negative sign while solved cells are positive, as the empty cell (0,
        ' 2), now holding 4, shows.
        Assert.Equal(-5, sudoku(0, 0))
        Assert.Equal(4, sudoku(0, 2))
        Assert.Equal(-9, sudoku(8, 8))
    End Sub

    <Fact>
    Public Sub ImpossibleGridHasNoSolution()
        Dim sudoku = Griglia("12345678. / ........9 / ......... / ......... / ......... / ......... / ......... / ......... / .........")
        ' Row 0 leaves only 9 for cell (0, 8), but column 8 already has 9 in row 1.
        Assert.False(sudoku.TrovaSoluzione())
    End Sub

    <Fact>
    Public Sub IsValidChecksRowColumnAndBox()
        Dim sudoku = Griglia("5........ / ......... / ......... / ......... / ....3.... / ......... / ......... / ......... / .........")
        ' Arguments are value, row, column: 5 is refused in row 0, column 0 and the top-left box,
        ' and 3 is refused in the middle box.
        Assert.False(sudoku.IsValid(5, 0, 8))
        Assert.False(sudoku.IsValid(5, 8, 0))
        Assert.False(sudoku.IsValid(5, 2, 2))
        Assert.False(sudoku.IsValid(3, 3, 5))
        Assert.True(sudoku.IsValid(5, 4, 4))
    End Sub
End Class
