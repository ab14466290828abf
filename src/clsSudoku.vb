''' <summary>
''' 9×9 grid indexed (row, column) 0-8. 0 is an empty cell. A negative cell is a given: the solver
''' skips it, and the checks compare absolute values so it still blocks its digit.
''' </summary>
Public Class clsSudoku

    Private gbMatriceSudoku(8, 8) As Integer

    Public Sub New()

    End Sub

    Default Public Property MatriceSudoku(ByVal Riga As Integer, ByVal Colonna As Integer) As Integer

        Set(ByVal StatoCella As Integer)
            gbMatriceSudoku(Riga, Colonna) = StatoCella
        End Set

        Get
            MatriceSudoku = gbMatriceSudoku(Riga, Colonna)
        End Get

    End Property

    ''' <summary>
    ''' Iterative backtracking in row-major order. It returns True once past the last cell and False
    ''' when backing up before the first.
    ''' </summary>
    Public Function TrovaSoluzione() As Boolean
        Dim ilTentativo As Integer
        Dim ilRiga As Integer
        Dim ilColonna As Integer

        ilRiga = 0
        ilColonna = 0

        Do While True
            ' Each pass tries the value after the one already in the cell, so a revisited cell
            ' resumes from its previous value instead of restarting at 1.
            If gbMatriceSudoku(ilRiga, ilColonna) >= 0 Then 'è diversa da quella passata
                ilTentativo = gbMatriceSudoku(ilRiga, ilColonna) + 1
                If ilTentativo <= 9 And IsValid(ilTentativo, ilRiga, ilColonna) Then
                    gbMatriceSudoku(ilRiga, ilColonna) = ilTentativo

                    ' Moving past column 8 wraps to the next row, and moving past row 8 means
                    ' every cell has been handled.
                    ilColonna += 1
                    If ilColonna = 9 Then
                        ilRiga += 1
                        ilColonna = 0
                        If ilRiga = 9 Then
                            Return True
                        End If
                    End If
                Else
                    ' provo tutti i simbolii
                    If ilTentativo >= 9 Then
                        ' The cell starts again from 1 when the search comes forward to it.
                        gbMatriceSudoku(ilRiga, ilColonna) = 0
                        ' Backing up from column 0 lands on column 8 of the row above.
                        ' Given cells are passed over on the way back.
                        Do
                            ilColonna -= 1
                            If ilColonna = -1 Then
                                ilRiga -= 1
                                ilColonna = 8
                                ' Backing up past (0,0) means no value fits anywhere, so there is no
                                ' solution.
                                If ilRiga = -1 Then
                                    Return False
                                End If
                            End If
                        Loop While gbMatriceSudoku(ilRiga, ilColonna) < 0
                    Else
                        gbMatriceSudoku(ilRiga, ilColonna) = ilTentativo
                    End If

                End If
            Else
                ilColonna += 1
                If ilColonna = 9 Then
                    ilRiga += 1
                    ilColonna = 0
                    If ilRiga = 9 Then
                        Return True
                    End If
                End If
            End If
        Loop
    End Function

    Public Function IsValid(ByVal Number As Integer, _
                            ByVal Riga As Integer, _
                            ByVal Colonna As Integer) _
            As Boolean

        ' ----------------------------------------------------------------------------------------
        '
        ' Verifica se il valore Number può essere inserito nella cella identificata con
        ' la terna (Riga,Colonna).
        '
        ' Il primo Select Case verifica, in base alla terna (Riga,Colonna), se Number
        ' è già presente in una delle cellette della medesima regione.
        '
        ' Gli altri vengono effettuati assicurandosi che Number non sia già presente
        ' nella medesima riga o colonna.
        '
        ' "equivale" a vedere in Number può essere la soluzione della cella identificata
        ' con la terna (Riga,Colonna),
        '---------------------------------------------------------------------------

        Select Case Riga

            ' The box's top-left corner is the cell minus row Mod 3 and column Mod 3, so (4,8) is
            ' checked from (3,6). Rows or columns outside 0-8 match no case and skip the box
            ' check.
            Case 0, 3, 6
                Select Case Colonna

                    Case 0, 3, 6
                        If Not (IsValidInRegione(Number, Riga, Colonna, Riga, Colonna)) Then Return False

                    Case 1, 4, 7
                        If Not (IsValidInRegione(Number, Riga, Colonna - 1, Riga, Colonna)) Then Return False

                    Case 2, 5, 8
                        If Not (IsValidInRegione(Number, Riga, Colonna - 2, Riga, Colonna)) Then Return False

                End Select
            Case 1, 4, 7
                Select Case Colonna

                    Case 0, 3, 6
                        If Not (IsValidInRegione(Number, Riga - 1, Colonna, Riga, Colonna)) Then Return False

                    Case 1, 4, 7
                        If Not IsValidInRegione(Number, Riga - 1, Colonna - 1, Riga, Colonna) Then Return False

                    Case 2, 5, 8
                        If Not IsValidInRegione(Number, Riga - 1, Colonna - 2, Riga, Colonna) Then Return False

                End Select
            Case 2, 5, 8

                Select Case Colonna

                    Case 0, 3, 6

                        If Not (IsValidInRegione(Number, Riga - 2, Colonna, Riga, Colonna)) Then Return False

                    Case 1, 4, 7

                        If Not IsValidInRegione(Number, Riga - 2, Colonna - 1, Riga, Colonna) Then Return False

                    Case 2, 5, 8

                        If Not IsValidInRegione(Number, Riga - 2, Colonna - 2, Riga, Colonna) Then Return False

                End Select
        End Select

        ' The target cell is excluded from all three checks, so its own current value never
        ' rejects it.
        If Not (IsValidInVertivale(Number, Riga, Colonna)) Then Return False

        If Not (IsValidInOrizzontale(Number, Riga, Colonna)) Then Return False

        Return True

    End Function

    Public Function IsValidInRegione(ByVal Number As Integer, _
    ByVal HomeRiga As Integer, _
    ByVal HomeColonna As Integer, _
    ByVal Riga As Integer, _
    ByVal Colonna As Integer) As Boolean
        ' ----------------------------------------------------------------------------------------
        '
        ' Verifica se Number non è già presente nella regione iniziando dalla cella identificata
        ' con la terna: (HomeRiga, HomeColonna)
        ' Gli indici di Colonna e Riga vogliono prendere in considerazione il fatto che
        ' Number sia già presente.
        '
        ' ----------------------------------------------------------------------------------------

        Dim ilRiga As Integer                   ' indice di riga
        Dim ilColonna As Integer                ' indice di colonna

        For ilRiga = HomeRiga To HomeRiga + 2
            For ilColonna = HomeColonna To HomeColonna + 2
                ' Skip the target cell itself.
                If ilRiga = Riga And ilColonna = Colonna Then
                    ' in questa cella è già presente Number
                Else
                    ' Empty cells hold 0 and never match a Number of 1 or more.
                    If Number = Math.Abs(gbMatriceSudoku(ilRiga, ilColonna)) Then Return False
                End If
            Next ilColonna
        Next ilRiga

        Return True

    End Function

    Public Function IsValidInVertivale(ByVal Number As Integer, _
    ByVal Riga As Integer, _
    ByVal Colonna As Integer) As Boolean

        ' ----------------------------------------------------------------------------------------
        '
        ' Verifica se Number non è già presente nella medesima Colonna
        '
        ' ----------------------------------------------------------------------------------------

        Dim ilRiga As Integer                   ' indice di riga


        ' The two loops cover every row except the target's.
        For ilRiga = 0 To Riga - 1
            If Number = Math.Abs(gbMatriceSudoku(ilRiga, Colonna)) Then Return False
        Next ilRiga

        For ilRiga = Riga + 1 To 8
            If Number = Math.Abs(gbMatriceSudoku(ilRiga, Colonna)) Then Return False
        Next ilRiga

        Return True

    End Function

    Public Function IsValidInOrizzontale(ByVal Number As Integer, _
                                         ByVal Riga As Integer, _
                                         ByVal Colonna As Integer) _
    As Boolean

        ' ----------------------------------------------------------------------------------------
        '
        ' Verifica se Number non è già presente nella medesima Riga
        '
        ' ----------------------------------------------------------------------------------------

        Dim ilColonna As Integer                   ' indice di colonna


        For ilColonna = 0 To Colonna - 1
            If Number = Math.Abs(gbMatriceSudoku(Riga, ilColonna)) Then Return False
        Next ilColonna

        For ilColonna = Colonna + 1 To 8
            If Number = Math.Abs(gbMatriceSudoku(Riga, ilColonna)) Then Return False
        Next ilColonna

        Return True


    End Function

End Class
