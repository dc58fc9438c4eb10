' Encrypts and decrypts one 64-bit block, held as two Int32 values, with a 128-bit key in 32
' rounds of add, shift and XOR mixing. Every 32-bit addition and subtraction goes through
' byte-wise helpers, so results wrap modulo 2^32 instead of raising VB's overflow exception. The
' shifts are also built from bytes, so right shifts fill with zeros. Both public routines change
' the caller's Data array in place.
Option Strict On
Module MxTea
    ''' <summary>
    ''' Each round first updates Data(0) using the Sum from before the round's addition, then
    ''' updates Data(1) using the new Data(0) and the Sum after the addition; decryption relies on
    ''' this order.
    ''' </summary>
    Sub MxApp_Encrypt(ByRef Data() As Int32, ByRef Key() As Int32)
        ' crypts Data with 128 bit Key
        ' Data must be one Int32-Array with 2 Int32
        ' Key must be an Int32-Array with four Int32
        Dim Sum As Int32 = 0
        For i As Int16 = 1 To 32
            ' Schlüsselindex 1
            Dim j As Int16 = CShort(Sum And &H3)
            Dim Temp As Int32 = UnsignedAdd(LShift4(Data(1)) Xor RShift5(Data(1)), Data(1))
            Dim Temp2 As Int32 = UnsignedAdd(Sum, Key(j))
            Data(0) = UnsignedAdd(Data(0), Temp Xor Temp2)
            Sum = UnsignedAdd(Sum, &H9E3779B9)
            ' Schlüsselindex 2
            j = CShort(RShift11(Sum) And &H3)
            Temp = UnsignedAdd(LShift4(Data(0)) Xor RShift5(Data(0)), Data(0))
            Temp2 = UnsignedAdd(Sum, Key(j))
            Data(1) = UnsignedAdd(Data(1), Temp Xor Temp2)
        Next i
    End Sub
    Sub MxApp_Decrypt(ByRef Data() As Int32, ByRef Key() As Int32)
        ' decrypts Data with 128 bit Key
        ' Data must be an Int32-Array with 2 Int32
        ' Key must be an Int32-Array with four Int32
        Dim Sum As Int32 = &HC6EF3720
        ' The half-rounds of encryption are undone in reverse: Data(1) is restored with the
        ' current Sum, then Sum steps back and Data(0) is restored. Each subtraction therefore
        ' sees the same Temp and Temp2 as its matching addition.
        For i As Int16 = 1 To 32
            ' Schlüsselindex 2
            Dim j As Int16 = CShort(RShift11(Sum) And &H3)
            Dim Temp As Int32 = UnsignedAdd(LShift4(Data(0)) Xor RShift5(Data(0)), Data(0))
            Dim Temp2 As Int32 = UnsignedAdd(Sum, Key(j))
            Data(1) = UnsignedSubtract(Data(1), Temp Xor Temp2)
            Sum = UnsignedSubtract(Sum, &H9E3779B9)
            ' Schlüsselindex 1
            j = CShort(Sum And &H3)
            Temp = UnsignedAdd(LShift4(Data(1)) Xor RShift5(Data(1)), Data(1))
            Temp2 = UnsignedAdd(Sum, Key(j))
            Data(0) = UnsignedSubtract(Data(0), Temp Xor Temp2)
        Next i
    End Sub
    ''' <summary>
    ''' Byte 0 is treated as least significant, as BitConverter gives on little-endian machines.
    ''' Each result byte takes its own low nibble moved up and the lower byte's high nibble moved
    ''' down: &amp;H12345678 gives &amp;H23456780.
    ''' </summary>
    Private Function LShift4(ByRef Data1 As Int32) As Int32
        Static x(3) As Byte
        Static xShift(3) As Byte
        Dim Res As Int32
        x = BitConverter.GetBytes(Data1)
        xShift(0) = CByte(CShort(x(0) And &HF) * 16)
        xShift(1) = CByte((CShort(x(1) And &HF) * 16) Or ((x(0) And &HF0) \ 16))
        xShift(2) = CByte((CShort(x(2) And &HF) * 16) Or ((x(1) And &HF0) \ 16))
        xShift(3) = CByte((CShort(x(3) And &HF) * 16) Or ((x(2) And &HF0) \ 16))
        Res = BitConverter.ToInt32(xShift, 0)
        Return Res
    End Function
    ''' <summary>
    ''' Each result byte is built from the top three bits of its byte and the low five bits of the
    ''' next higher byte, and the top five bits stay clear, so &amp;H80000000 becomes
    ''' &amp;H04000000.
    ''' </summary>
    Private Function RShift5(ByRef Data1 As Int32) As Int32
        Static x(3) As Byte
        Static xShift(3) As Byte
        Dim Res As Int32
        x = BitConverter.GetBytes(Data1)
        xShift(0) = CByte(((x(0) And &HE0) \ 32) Or (CShort(x(1) And &H1F) * 8))
        xShift(1) = CByte(((x(1) And &HE0) \ 32) Or (CShort(x(2) And &H1F) * 8))
        xShift(2) = CByte(((x(2) And &HE0) \ 32) Or (CShort(x(3) And &H1F) * 8))
        xShift(3) = CByte(((x(3) And &HE0) \ 32))
        Res = BitConverter.ToInt32(xShift, 0)
        Return Res
    End Function
    ''' <summary>
    ''' Callers keep only the low two bits of this result, and those come from bits 3 and 4 of byte
    ''' 1, that is, bits 11 and 12 of the input.
    ''' </summary>
    Private Function RShift11(ByRef Data1 As Int32) As Int32
        Static x(3) As Byte
        Static xShift(3) As Byte
        Dim Res As Int32
        x = BitConverter.GetBytes(Data1)
        xShift(0) = CByte(((x(1) And &HF8) \ 8) Or (CShort(x(2) And &H7) * 8))
        xShift(1) = CByte(((x(2) And &HF8) \ 8) Or (CShort(x(3) And &H7) * 8))
        xShift(2) = CByte(((x(3) And &HF8) \ 8))
        xShift(3) = CByte(0)
        Res = BitConverter.ToInt32(xShift, 0)
        Return Res
    End Function
    ''' <summary>
    ''' Adds byte by byte from the least significant byte, carrying into the next, and drops the
    ''' final carry: &amp;H7FFFFFFF plus 1 gives &amp;H80000000 instead of an OverflowException.
    ''' </summary>
    Private Function UnsignedAdd(ByVal Data1 As Int32, ByVal Data2 As Int32) As Int32
        ' adds two Int32 without error message
        Dim Res As Int32
        Static x1(3) As Byte
        Static x2(3) As Byte
        Static xRes(3) As Byte
        Dim Temp As Int32
        Dim Carry As Int32 = 0
        x1 = BitConverter.GetBytes(Data1)
        x2 = BitConverter.GetBytes(Data2)
        For i As Int16 = 0 To 3
            Temp = CInt(x1(i)) + CInt(x2(i)) + Carry
            xRes(i) = CByte(Temp And &HFF)
            Carry = Temp \ 256
        Next i
        Res = BitConverter.ToInt32(xRes, 0)
        Return Res
    End Function
    ''' <summary>
    ''' Subtracts byte by byte with a borrow flag and drops the final borrow, so 0 minus 1 gives
    ''' bytes FF FF FF FF, which is -1.
    ''' </summary>
    Private Function UnsignedSubtract(ByVal Data1 As Int32, ByVal Data2 As Int32) As Int32
        ' subtracts two Int32 without error message
        Static x1(3) As Byte
        Static x2(3) As Byte
        Static xSub(3) As Byte
        Static xTemp As Int32
        Static Flag As Int32
        Dim Res As Int32
        x1 = BitConverter.GetBytes(Data1)
        x2 = BitConverter.GetBytes(Data2)
        xSub = BitConverter.GetBytes(Res)
        xTemp = 0
        Flag = 0
        For i As Int16 = 0 To 3
            ' The bytes are widened first so the difference can go as low as -256 before the
            ' borrow adds 256 back.
            xTemp = CInt(CLng(x1(i)) - CLng(x2(i)) - Flag)
            If xTemp < 0 Then
                xTemp += 256
                Flag = 1
            Else
                Flag = 0
            End If
            xSub(i) = CByte(xTemp)
        Next i
        Res = BitConverter.ToInt32(xSub, 0)
        Return Res
    End Function
End Module
