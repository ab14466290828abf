''' <summary>
''' Checks clsCodifica4096 on the C: drive size and then on a long run of ULong values, halting in
''' the debugger when a value fails to decode back to itself or encodes the same as the value before
''' it; afterwards it shows the encoding of txtNewValue and its round trip.
''' </summary>
Public Class frmProva
    Dim cdrive As IO.DriveInfo
    Dim cod4096 As New clsCodifica4096

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cdrive = My.Computer.FileSystem.GetDriveInfo("C:\")
        Label1.Text = cdrive.TotalSize
        ' DoEvents paints Label1 now, because the round-trip loop below blocks the message loop.
        Application.DoEvents()
        Dim co As ULong
        Dim Precedente As String
        Dim Corrente As String
        For i = 98765432123456789UL To ULong.MaxValue
            Precedente = Corrente
            Corrente = cod4096.Code(i)
            co = cod4096.Decode(Corrente)
            ' Prints a sample about once every 456789 values, so progress shows without flooding
            ' the output.
            If i Mod 456789 = 0 Then
                Debug.Print(i)
                Debug.Print(co)
                Debug.Print(Corrente)
            End If
            If Precedente = Corrente Or co <> i Then
                Debug.Print(i)
                Debug.Print(co)
                Debug.Print(Corrente)
                Beep()
                Debugger.Break()
            End If
        Next
        ' Runs only after the loop above reaches ULong.MaxValue.
        TextBox1.Text = cod4096.Code(txtNewValue.Text)
        Label2.Text = cod4096.Decode(cod4096.Code(txtNewValue.Text))
    End Sub
End Class
