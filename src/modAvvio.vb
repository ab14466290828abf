Module modAvvio
    ' frmProva opens only after the licence dialog accepted a licence or an unlock code.
    Sub Main()
        Dim Protezione As New frmProtezione
        Protezione.ShowDialog()
        If Protezione.CodiceDiUscita Then Application.Run(New frmProva)
    End Sub
End Module
