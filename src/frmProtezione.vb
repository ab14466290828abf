Imports System.IO

Public Class frmProtezione
    ''' <summary>
    ''' Each offset is added to the disk size before encoding, so the displayed code, the two
    ''' licence lines and the unlock code all differ although all come from the same size.
    ''' </summary>
    Const SmokeVis As Int64 = 177846693982
    Const SmokeDisk1 As Int64 = 215148237523
    Const SmokeDisk2 As Int64 = 502964236898
    Const SmokeIns As Int64 = 792021921813
    Private Const SudokuAtapi33 = "C:\Users\All Users\SudokuAtapi33.dll"

    Dim cdrive As DriveInfo
    Dim cod As New clsCodifica4096
    Dim DimensioneDiscoC As Int64

    Public CodiceDiUscita As Boolean

    Private Function FileExist(ByVal NewFile As String, Optional ByRef ErrNum As Integer = 0, _
          Optional ByRef ErrDescript As String = "") As Boolean
        ' Il file dovrebbe esistere, si emette errore se non riesce ad aprloro in lettura
        Dim var2Open As Long = FreeFile()
        ' Only errors 53 (file not found) and 76 (path not found) give False; any other open error
        ' still counts as existing.
        On Error Resume Next
        FileOpen(var2Open, NewFile, OpenMode.Input)
        If Err.Number = 53 Then
            ' Il file non esiste (Errore)
            FileExist = False
            ErrNum = Err().Number
            ErrDescript = Err().Description
        ElseIf (Err.Number = 76) Then
            ' Il file percorso non esiste (Errore)
            FileExist = False
            ErrNum = Err().Number
            ErrDescript = Err().Description
        Else
            ' Il file esiste 
            FileExist = True
            FileClose(var2Open)
        End If
        On Error GoTo 0
    End Function
    Public Sub New()
        InitializeComponent()
        Me.Visible = False
    End Sub

    Private Sub frmProtezione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The machine code depends only on the total size of C:, so a disk of another size makes a
        ' stored licence fail.
        cdrive = My.Computer.FileSystem.GetDriveInfo("C:\")
        DimensioneDiscoC = cdrive.TotalSize
        txtSpaceOfCMask.Text = cod.Code(DimensioneDiscoC + SmokeVis)
        txtSpaceOfCMask.ReadOnly = True

        ' Verifico se la libreria esiste
        If File.Exists(SudokuAtapi33) Then
            ' deve contenere 2 righe
            Dim var2Open As Integer = FreeFile()
            FileOpen(var2Open, SudokuAtapi33, OpenMode.Input)

            ' The two lines are read in the order btnProvaCodice_Click writes them: SmokeDisk1
            ' first, then SmokeDisk2.
            Dim Recrd1 As String = LineInput(var2Open)
            Dim Recrd2 As String = LineInput(var2Open)

            FileClose(var2Open)

            ' Le 2 esiste moduli devono esserci, e le occorrenza di taglia disco devono essere uguali

            '1- se non sono dei numeri 4096 allora indubaitamente non è la libreria
            If Not cod.Is4096Num(Recrd1) Or Not cod.Is4096Num(Recrd2) Then
                ' Mostrare errore !!!'
                lblMsg.Text = "Manca il codice di sblocco!"
                Exit Sub
            End If
            '2- allora posso decodificarli e trovare le occorrenze 
            ' ma devono essere uguali al taglio di questo disco C:
            Dim Val1 As Int64 = CLng(cod.Decode(Recrd1)) - SmokeDisk1
            Dim Val2 As Int64 = CLng(cod.Decode(Recrd2)) - SmokeDisk2 ' Stesso taglio del disco C:

            ' Both lines must give this disk size, each with its own offset, so swapped lines
            ' fail.
            If DimensioneDiscoC = Val1 And DimensioneDiscoC = Val2 Then
                ' CodiceDiUscita stays False unless a licence or unlock code matched.
                CodiceDiUscita = True
                Me.Close()
            Else
                ' Mostrare errore !!!'
                lblMsg.Text = "Manca il codice di sblocco!"
            End If

        Else
            'in caso contrario farò vedere il codice di sblocco
            ' Mostrare errore !!!'
            lblMsg.Text = "Manca il codice di sblocco!"
        End If




    End Sub

    Private Sub btnProvaCodice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProvaCodice.Click
        ' Codice di protezione valido sempre, di qualungue PC 4096 uguale
        ' prendo il codice indicato dall'utente
        Dim Cripted As String = txtCodiceImmesso.Text
        If Cripted = "" Or Not cod.Is4096Num(Cripted) Then
            CodiceErrato()
            Exit Sub
        End If
        ' lo Decodifico
        Dim ProvaCodice As Int64 = cod.Decode(Cripted) - SmokeIns
        ' lo confronto con l'occorrenza normale del taglio del disco C: 
        If ProvaCodice = DimensioneDiscoC Then
            ' codice corretto     
            Dim var2Open As Integer = FreeFile()
            ' Output mode replaces any existing licence file.
            FileOpen(var2Open, SudokuAtapi33, OpenMode.Output)
            PrintLine(var2Open, cod.Code(DimensioneDiscoC + SmokeDisk1))
            PrintLine(var2Open, cod.Code(DimensioneDiscoC + SmokeDisk2))
            FileClose(var2Open)
            CodiceDiUscita = True
            Me.Close()

        Else
            ' BUUUUUU SEI UN BUUUUUU
            CodiceErrato()
        End If
    End Sub
    ' Codice errato, napoletanate
    Sub CodiceErrato()
        For i = 1 To 3
            lblMsg.Text = ""
            ' Refresh repaints at once, because the counting loops block the message loop.
            lblMsg.Refresh()
            For j = 1 To 100000000
            Next
            lblMsg.Text = "Codice errato!"
            lblMsg.Refresh()
            For j = 1 To 100000000
            Next
        Next

    End Sub

End Class
