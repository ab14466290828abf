''' <summary>
''' Keeps a history of up to nine snapshots of 81 cell values. gbPassoCorrente marks the step shown
''' and gbUltimoPasso marks the newest step kept, and -1 in both means the history is empty. A
''' snapshot is written between StatoInserimentoON and StatoInserimentoOFF. Precedente and
''' Successivo move the current step, and the Esiste functions let callers check before moving.
''' </summary>
Public Class clsPassoIndietro

    Private gbPassoCorrente As Integer
    Private gbAryPassi(8, 80) As Integer
    Private gbUltimoPasso As Integer
    Private gbStatoInserimento As Boolean

    Public Sub New()
        gbPassoCorrente = -1
        gbUltimoPasso = -1
    End Sub

    Public Function EsisteSpazio() As Boolean

        ' Rows run from 0 to 8, so a new snapshot after the current step still fits only while the
        ' current step is below 8.
        If gbPassoCorrente < 8 Then
            EsisteSpazio = True
        End If

    End Function


    Public Function EsisteSuccessivo() As Boolean

        If gbPassoCorrente < gbUltimoPasso Then
            EsisteSuccessivo = True
        End If

    End Function


    Public Function EsisteCorrente() As Boolean

        If Not gbPassoCorrente < 0 Then
            EsisteCorrente = True
        End If


    End Function


    Public Function EsistePrecedente() As Boolean

        If gbPassoCorrente > 0 Then
            EsistePrecedente = True
        End If

    End Function


    ''' <summary>
    ''' Opens a new snapshot after the current step, dropping the steps after it. Cells are written
    ''' through the default property until StatoInserimentoOFF.
    ''' </summary>
    Public Sub StatoInserimentoON()
        gbStatoInserimento = True
        ' For example, with steps 0 to 2 and the current step moved back to 0, the new snapshot
        ' goes to row 1. Step 2 can then no longer be reached.
        gbUltimoPasso = gbPassoCorrente + 1
    End Sub


    Default Public WriteOnly Property AryUltimoPasso(ByVal IndexSudoku As Integer) As Integer
        Set(ByVal StatoCella As Integer)
            If gbStatoInserimento Then
                gbAryPassi(gbUltimoPasso, IndexSudoku) = StatoCella
            Else
                Stop
            End If
        End Set

    End Property


    Public Sub StatoInserimentoOFF()
        gbStatoInserimento = False
        gbPassoCorrente = gbUltimoPasso
    End Sub


    Public ReadOnly Property AryPassoCorrente(ByVal IndexSudoku As Integer) As Integer
        Get
            ' Reads from the current step's row, so EsisteCorrente should be True before this is
            ' read.
            AryPassoCorrente = gbAryPassi(gbPassoCorrente, IndexSudoku)

        End Get

    End Property


    Public Sub Precedente()
        gbPassoCorrente -= 1
        If gbPassoCorrente < 0 Then
            Stop
        End If

    End Sub


    Public Sub Successivo()
        gbPassoCorrente += 1
        If gbPassoCorrente > 9 Then
            Stop
        End If
    End Sub


End Class
