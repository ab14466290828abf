''' <summary>
''' Does the same base-4096 pair conversions, complement step and binary helpers with Decimal, so
''' values past the unsigned 64-bit range can be handled. The constructor fills the pair table. Code
''' and Decode go straight between a number and a pair string, while VisCode and VisDecode wrap them
''' in CompOf4096. Is4096Num checks a string pair by pair against the same table.
''' </summary>
Public Class clsCodifica4096DEC

    Private D64Ary(64) As String
    Public Function VisCode(ByVal NewValue As Decimal) As String
        Return CompOf4096(n10n4096(NewValue))
    End Function

    Public Function VisDecode(ByVal NewString As String) As Decimal
        Return n4096n10(CompOf4096(NewString))
    End Function

    Public Function Code(ByVal NewValue As Decimal) As String
        If NewValue < 0 Then Return ""
        Return n10n4096(NewValue)
    End Function

    Public Function Decode(ByVal NewString As String) As Decimal
        Return n4096n10(NewString)
    End Function

    ''' <summary>
    ''' Slot k holds the 64-digit value k - 1, in the order 0-9, A-Z, a-z, "+", "-".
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
    ''' Row-major layout: index 64 * (Riga - 1) + Colonna pairs the symbol for value \ 64 with the
    ''' symbol for value Mod 64.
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
    ''' Returns the first matching index as a Decimal, and the digit value is this index minus one.
    ''' </summary>
    Public Function Get4096Index(ByVal D4096Cif As String) As Decimal
        For i = 1 To 4096
            If D4096Ary(i) = D4096Cif Then
                Get4096Index = i
                Exit Function
            End If
        Next i
        ' Reached only when no pair matches: the result is the default 0, which Is4096Cif reads as
        ' "not a digit".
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

        Len4096Num = Len(D4096Num)

        If Not D4096Num = "" And Len4096Num Mod 2 = 0 Then
            For Contat = 1 To Len4096Num - 1 Step 2
                If Not Is4096Cif(Mid(D4096Num, Contat, 2)) Then
                    Exit Function
                End If
            Next Contat
        Else
            Exit Function
        End If

        ' This line is reached only when every pair is found, and each early exit leaves the
        ' default False.
        Is4096Num = True

    End Function

    Public Function n10n4096(ByVal DecValue As Decimal) As String

        Dim UB4096 As Decimal ' Base 4096
        UB4096 = 4096D
        Dim DecResto As Decimal
        Dim Quoz As Decimal

        Quoz = DecValue
        Do
            ' Mod gives the low digit exactly, and subtracting it before dividing keeps Quoz a
            ' whole number, so the loop ends at 0. For 4097 the remainders are 1 and then 1, which
            ' gives "0101". Zero still gives "00".
            DecResto = CULng(Quoz Mod UB4096)
            Quoz = (Quoz - DecResto) / UB4096
            n10n4096 = D4096Ary(DecResto + 1) & n10n4096

        Loop Until Quoz = 0

    End Function

    Public Function n4096n10(ByVal D4096Value As String) As Decimal

        Dim SomPar4096 As String
        Dim OrdCif4096 As Decimal
        Dim LenD4096Value As Decimal
        Dim ContDX2 As Decimal

        LenD4096Value = Len(D4096Value)
        For ContDX2 = 1D To LenD4096Value Step 2D
            SomPar4096 = Mid(D4096Value, ContDX2, 2)
            OrdCif4096 = Get4096Index(SomPar4096) - 1D
            ' Each pair shifts the pairs before it one place left. In "0101" that is 1 * 4096 + 1.
            n4096n10 = n4096n10 * 4096D + OrdCif4096
        Next ContDX2

    End Function

    Public Function CompOf4096(ByVal D4096Num As String) As String

        Dim Contat As Long
        Dim SomPar64 As String
        Dim Len4096Num As Long

        Len4096Num = Len(D4096Num)
        For Contat = 1 To Len4096Num Step 2
            SomPar64 = Mid(D4096Num, Contat, 2)
            ' Maps digit d to 4095 - d. Applying the function twice gives back the input, so
            ' VisDecode inverts VisCode.
            CompOf4096 = CompOf4096 & _
                         D4096Ary(4096D - (Get4096Index(SomPar64) - 1D))
        Next

    End Function

    Public Function DecBin(ByVal DecValue As Decimal) As String

        Dim Quoz As Decimal
        Dim QuozInt As Decimal
        Dim Resto As String

        Quoz = DecValue
        Do Until Quoz = 0D
            ' Subtracting the remainder first makes the Decimal division exact, the same as
            ' integer division by 2. For 5 the remainders are 1, 0 and 1, which gives "101".
            QuozInt = (Quoz - Quoz Mod 2D) / 2D
            Resto = LTrim$(Str$(Quoz - QuozInt * 2D))
            DecBin = Resto & DecBin$
            Quoz = QuozInt
        Loop

    End Function

    Public Function BinDec(ByVal BinStr As String) As Decimal

        Dim ValNume As Integer
        Dim ContDX As Integer
        Dim ULen As Integer

        ULen = Len(BinStr) ' Contiene la lunghezza da riconoscere
        For ContDX = 1 To ULen
            ' Shifts in each character's code minus the code of "0". For "101" this is (1 * 2 + 0)
            ' * 2 + 1 = 5.
            ValNume = Asc(Mid(BinStr, ContDX, 1)) - 48
            BinDec = BinDec * 2D + ValNume
        Next ContDX

    End Function

    Public Sub New()
        ' The table must be filled before Code, Decode or any check is used.
        Load4096(D4096Ary)
        Load64(D64Ary)
    End Sub

End Class
