''' <summary>
''' Converts unsigned 64-bit integers to and from a base-4096 text form in which every digit is a
''' pair of characters, and also to and from binary text. The constructor fills a 4096-entry pair
''' table that the base-4096 conversions and checks use. A digit's value is its table index minus
''' one. VisCode and VisDecode wrap Code and Decode in CompOf4096, which replaces each digit d with
''' 4095 - d.
''' </summary>
Public Class clsCodifica4096

    Private D64Ary(64) As String

    Public Function VisCode(ByVal NewValue As ULong) As String
        Return CompOf4096(n10n4096(NewValue))
    End Function

    Public Function VisDecode(ByVal NewString As String) As ULong
        Return n4096n10(CompOf4096(NewString))
    End Function

    Public Function Code(ByVal NewValue As ULong) As String
        If NewValue < 0 Then Return ""
        Return n10n4096(NewValue)
    End Function

    Public Function Decode(ByVal NewString As String) As ULong
        Return n4096n10(NewString)
    End Function

    ''' <summary>
    ''' Slots 1 to 64 get 0-9, A-Z, a-z, "+" and "-", so slot k holds the 64-digit value k - 1. Slot
    ''' 0 is not filled.
    ''' </summary>
    Private Sub Load64(ByVal AryDigits() As String)

        For i = 1 To 10
            AryDigits(i) = Chr(i + 47)
        Next i

        For i = 11 To 36
            AryDigits(i) = Chr(i + 54)
        Next i

        For i = 37 To 62
            AryDigits(i) = Chr(i + 60)
        Next i

        AryDigits(63) = "+"
        AryDigits(64) = "-"

    End Sub

    Private D4096Ary(4096) As String

    ''' <summary>
    ''' Pairs are stored row by row at 64 * (Riga - 1) + Colonna, so the first symbol carries value
    ''' \ 64 and the second carries value Mod 64. For example, value 65 sits at index 66, which is
    ''' row 2, column 2, the pair "11".
    ''' </summary>
    Private Sub Load4096(ByVal D4096Ary() As String)
        Dim Riga As Integer
        Dim Colonna As Integer
        Dim Prog As Integer

        Dim D64Ary(64) As String
        Load64(D64Ary)

        For Riga = 1 To 64
            For Colonna = 1 To 64
                Prog = 64 * (Riga - 1) + Colonna
                D4096Ary(Prog) = D64Ary(Riga) & D64Ary(Colonna)
            Next Colonna
        Next Riga

    End Sub

    ''' <summary>
    ''' Returns the first index whose pair matches, and the digit value is this index minus one.
    ''' </summary>
    Public Function Get4096Index(ByVal D4096Cif As String) As Integer
        For i = 1 To 4096
            If D4096Ary(i) = D4096Cif Then
                Get4096Index = i
                Exit Function
            End If
        Next i
        Stop
    End Function

    Public Function Is4096Cif(ByVal D4096Cif As String) As Boolean

        If Get4096Index(D4096Cif) = 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    Public Function Is4096Num(ByVal D4096Num As String) As Boolean
        Dim Contat As Long
        Dim Len4096Num As Long

        Is4096Num = True
        Len4096Num = Len(D4096Num)

        ' Only a non-empty string of even length splits into whole pairs. The first pair that is
        ' not in the table ends the check with False.
        If Not D4096Num = "" And Len4096Num Mod 2 = 0 Then
            For Contat = 1 To Len4096Num - 1 Step 2
                If Not Is4096Cif(Mid(D4096Num, Contat, 2)) Then
                    Is4096Num = False
                    Exit Function
                End If
            Next Contat
        Else
            Is4096Num = False
        End If

    End Function

    Public Function n10n4096(ByVal DecValue As ULong) As String

        Dim UB4096 As ULong ' Base 4096
        UB4096 = 4096
        Dim QuozInt As ULong
        Dim ProdQuozInt As ULong
        Dim DecResto As ULong
        Dim Quoz As ULong

        ' Prepends the pair for each remainder of division by 4096. The body runs at least once,
        ' so 0 gives "00", and 4097 gives remainders 1 and 1, the string "0101".
        Quoz = DecValue
        Do
            QuozInt = Quoz \ UB4096
            ProdQuozInt = QuozInt * UB4096
            DecResto = Quoz - ProdQuozInt
            Quoz = QuozInt
            n10n4096 = D4096Ary(DecResto + 1) & n10n4096

        Loop Until Quoz = 0

    End Function

    Public Function n4096n10(ByVal D4096Value As String) As ULong

        Dim SomPar4096 As String
        Dim OrdCif4096 As ULong
        Dim LenD4096Value As ULong
        Dim ContDX2 As ULong
        Dim Esponente4096 As ULong
        Dim Peso4096 As ULong

        LenD4096Value = Len(D4096Value)
        For ContDX2 = 1 To LenD4096Value Step 2
            SomPar4096 = Mid(D4096Value, ContDX2, 2)
            OrdCif4096 = Get4096Index(SomPar4096) - 1
            ' The exponent counts the pairs to the right of this one. In "0101" the first pair
            ' gets exponent 1 and the second gets 0, so the sum is 4096 + 1.
            Esponente4096 = LenD4096Value / 2 - ((ContDX2 + 1) / 2)
            Peso4096 = 4096 ^ Esponente4096
            n4096n10 = n4096n10 + (OrdCif4096 * Peso4096)
        Next ContDX2

    End Function

    Public Function CompOf4096(ByVal D4096Num As String) As String

        Dim Contat As Long
        Dim SomPar64 As String
        Dim Len4096Num As Long

        Len4096Num = Len(D4096Num)
        For Contat = 1 To Len4096Num Step 2
            SomPar64 = Mid(D4096Num, Contat, 2)
            ' Index 4096 - d holds digit 4095 - d, so "00" becomes "--". A second pass restores
            ' the input, which lets VisDecode undo VisCode.
            CompOf4096 = CompOf4096 & _
                         D4096Ary(4096 - (Get4096Index(SomPar64) - 1))
        Next

    End Function

    Public Function DecBin(ByVal DecValue As ULong) As String

        Dim Quoz As ULong
        Dim QuozInt As ULong
        Dim Resto As String

        Quoz = DecValue
        ' Zero gives an empty string. The value 6 yields remainders 0, 1 and 1, prepended as
        ' "110".
        Do Until Quoz = 0
            QuozInt = Quoz \ 2
            Resto = LTrim$(Str$(Quoz - QuozInt * 2))
            DecBin = Resto & DecBin$
            Quoz = QuozInt
        Loop

    End Function

    Public Function BinDec(ByVal BinStr As String) As ULong

        Dim ValNume As Integer
        Dim ContDX As Integer
        Dim ULen As Integer

        ULen = Len(BinStr) ' Contiene la lunghezza da riconoscere
        For ContDX = 1 To ULen
            ValNume = Asc(Mid(BinStr, ContDX, 1)) - 48
            BinDec = BinDec * 2UL + ValNume
        Next ContDX

    End Function

    Public Sub New()
        Load4096(D4096Ary)
        Load64(D64Ary)
    End Sub

End Class
