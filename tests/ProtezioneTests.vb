Imports System.IO
Imports Xunit

''' <summary>
''' Drives frmProtezione through its load and its unlock button, then checks the message, the exit
''' flag and the licence file. xUnit builds a new instance, and so a new dialog, for each test.
''' Dispose closes that dialog and deletes the file so no test sees another's licence.
''' </summary>
Public Class ProtezioneTests
    Implements IDisposable

    ' The licence file that frmProtezione names; here that name is one file in the current folder.
    Const FileLicenza = "C:\Users\All Users\SudokuAtapi33.dll"
    ReadOnly dialogo As New frmProtezione

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogo.Dispose()
        File.Delete(FileLicenza)
    End Sub

    <Fact>
    Public Sub LoadShowsProtectionCodeAndAsksForUnlockCode()
        dialogo.Show()
        Dim dimensione = New DriveInfo("/").TotalSize
        ' The protection code decodes to the total size of the drive that GetDriveInfo answers,
        ' plus a fixed offset.
        Assert.Equal(dimensione + 177846693982UL, New clsCodifica4096().Decode(dialogo.txtSpaceOfCMask.Text))
        Assert.True(dialogo.txtSpaceOfCMask.ReadOnly)
        Assert.Equal("Manca il codice di sblocco!", dialogo.lblMsg.Text)
        Assert.False(dialogo.CodiceDiUscita)
    End Sub

    <Theory>
    <InlineData("non 4096!", "abc")>
    <InlineData("00", "00")>
    Public Sub LicenceFileThatDoesNotMatchIsRefused(riga1 As String, riga2 As String)
        ' Neither line matches: the first is not a code at all, and the second is the valid code
        ' for zero.
        File.WriteAllLines(FileLicenza, {riga1, riga2})
        dialogo.Show()
        Assert.Equal("Manca il codice di sblocco!", dialogo.lblMsg.Text)
        Assert.False(dialogo.CodiceDiUscita)
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("00")>
    Public Sub WrongUnlockCodeIsRefused(codice As String)
        dialogo.Show()
        dialogo.txtCodiceImmesso.Text = codice
        dialogo.btnProvaCodice.PerformClick()
        Assert.Equal("Codice errato!", dialogo.lblMsg.Text)
        Assert.False(dialogo.CodiceDiUscita)
        ' A refused code writes no licence file.
        Assert.False(File.Exists(FileLicenza))
    End Sub
End Class
