''' <summary>
''' Produces permutations of the first NumElem capital letters in lexicographic order, one per call.
''' Prima resets the state to the identity order. Successiva then advances the ranks held in row 0
''' of ary, using copia as sorted scratch space with row 1 marking the value already taken. After
''' the last permutation it returns "".
''' </summary>
Public Class clsCombinazioni

    Dim ary(1, 1) As Integer
    Dim copia(1, 1) As Integer
    Dim gNumElem As Integer
    Dim gCombinaz As String

    Public Function Prima(ByVal NumElem As Integer) As String

        ReDim ary(1, NumElem - 1)
        ReDim copia(1, NumElem - 1)
        gNumElem = NumElem
        gCombinaz = ""
        For Indice = 0 To gNumElem - 1
            ary(0, Indice) = Indice
            gCombinaz = gCombinaz + Chr(Indice + 65)
        Next Indice
        Return gCombinaz

    End Function

    Public Function Successiva() As String

        Dim Spostatore As Integer
        Dim IndMod As Integer

        ' Searches from the right for the first position whose rank is smaller than the next one.
        ' If no such position exists, the order is fully descending.
        IndMod = gNumElem - 2
        Do Until IndMod = -1
            copia = ary.Clone
            If ary(0, IndMod) < ary(0, IndMod + 1) Then
                OrdinaParteFinale(IndMod)
                For i = IndMod To gNumElem - 1
                    ' For example, with ACB the pivot is position 0 holding 0, and the sorted tail
                    ' is 0, 1, 2. So 1 moves to the front and the remaining 0 and 2 follow in
                    ' order, giving BAC.
                    If copia(0, i) > ary(0, IndMod) Then
                        ary(0, IndMod) = copia(0, i)
                        copia(1, i) = 1
                        Spostatore = IndMod + 1
                        For j = IndMod To gNumElem - 1
                            If copia(1, j) = 1 Then
                                copia(1, j) = 0
                            Else
                                ary(0, Spostatore) = copia(0, j)
                                Spostatore += 1
                            End If
                        Next j
                        gCombinaz = ""
                        For Ind = 0 To gNumElem - 1
                            gCombinaz = gCombinaz _
                            + Chr(ary(0, Ind) + 65)
                        Next Ind
                        Return gCombinaz
                    End If
                Next i
            End If
            IndMod -= 1
        Loop
        Return ""

    End Function

    ''' <summary>
    ''' Sorts copia in place by exchange, from Inizio to the end, and leaves ary untouched.
    ''' </summary>
    Private Sub OrdinaParteFinale(ByVal Inizio As Integer)

        Dim IN_SCAMBIO As Integer

        For IndO1 = Inizio To gNumElem - 2
            For IndO2 = IndO1 + 1 To gNumElem - 1
                If copia(0, IndO1) > copia(0, IndO2) Then
                    IN_SCAMBIO = copia(0, IndO1)
                    copia(0, IndO1) = copia(0, IndO2)
                    copia(0, IndO2) = IN_SCAMBIO
                End If
            Next IndO2
        Next IndO1

    End Sub

End Class
