Imports Xunit

Public Class CombinazioniTests
    <Fact>
    Public Sub PermutationsInLexicographicOrder()
        Dim comb As New clsCombinazioni
        Dim uscite As New List(Of String) From {comb.Prima(3)}
        Do
            uscite.Add(comb.Successiva())
        Loop Until uscite.Last() = ""
        Assert.Equal({"ABC", "ACB", "BAC", "BCA", "CAB", "CBA", ""}, uscite)
        Assert.Equal("A", comb.Prima(1))
        Assert.Equal("", comb.Successiva())
    End Sub
End Class

Public Class PassoIndietroTests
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
    End Sub
End Class
