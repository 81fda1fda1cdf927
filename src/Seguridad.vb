''' <summary>
''' Computes a fixed-format hexadecimal digest of a password string, using 32-bit words kept as
''' separate bytes in UnsignedWord. WordPass packs the characters into a sixteen-word block with a
''' 0x80 marker and a length byte, expands it to eighty words, and runs eighty rounds over three
''' state words before formatting them as hex. The mixing is done by the private helpers for
''' addition, rotation, XOR, AND, OR and NOT. Each helper builds and returns a new UnsignedWord and
''' never writes to its arguments, so words can be shared between variables without being
''' overwritten. Byte 1 is the least significant byte and byte 4 the most significant throughout.
''' </summary>
Public Class Seguridad

    ''' <summary>
    ''' Adds two words modulo 2^32, one byte at a time from byte 1 up to byte 4. When a Byte sum
    ''' passes 255 it raises overflow error 6, and the assignment is skipped. The branch then
    ''' recomputes that byte in Long arithmetic: it subtracts 256, or 255 when a carry of 1 was also
    ''' added, and passes a carry into the next byte. A carry out of byte 4 is dropped. Example:
    ''' 0x000000FF + 0x00000001 overflows byte 1 to 0 and carries 1 into byte 2, giving 0x00000100.
    ''' </summary>
    Private Function WordAdd(ByVal FirstWord As UnsignedWord, ByVal SecondWord As UnsignedWord) As UnsignedWord

        ' Without this, the first Byte overflow would throw out of the function instead of setting
        ' Err.Number for the checks that follow each addition.
        On Error Resume Next 'ON ANY ERROR PERFORM THE BELOW STEPS

        Dim AdditionWord As New UnsignedWord

        'ADD FOR FIRST BYTE
        AdditionWord.WordByte(1) = FirstWord.WordByte(1) + SecondWord.WordByte(1)

        'IF ANY OVERFLOW OCCURS
        If Err.Number = 6 Then

            'CLEAR ERROR
            Err.Clear()

            'TAKE OVERFLOW BYTE
            AdditionWord.WordByte(1) = CByte(CLng(FirstWord.WordByte(1)) + CLng(SecondWord.WordByte(1)) - 256)

            'ADD NEXT BYTE INCLUDING OVERFLOW
            AdditionWord.WordByte(2) = FirstWord.WordByte(2) + SecondWord.WordByte(2) + 1

            'IF ANY OVERFLOW OCCURS
            If Err.Number = 6 Then

                'CLEAR ERROR
                Err.Clear()

                'TAKE OVERFLOW BYTE
                AdditionWord.WordByte(2) = CByte(CLng(FirstWord.WordByte(2)) + CLng(SecondWord.WordByte(2)) - 255)

                'ADD NEXT BYTE INCLUDING OVERFLOW
                AdditionWord.WordByte(3) = FirstWord.WordByte(3) + SecondWord.WordByte(3) + 1

                'IF ANY OVERFLOW OCCURS
                If Err.Number = 6 Then

                    'CLEAR ERROR
                    Err.Clear()

                    'TAKE OVERFLOW BYTE
                    AdditionWord.WordByte(3) = CByte(CLng(FirstWord.WordByte(3)) + CLng(SecondWord.WordByte(3)) - 255)

                    'ADD NEXT BYTE INCLUDING OVERFLOW
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4) + 1

                    'IF ANY OVERFLOW OCCURS
                    If Err.Number = 6 Then

                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 255)

                    End If

                Else

                    'ADD NEXT BYTE 
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4)

                    'CHECK FOR OVERFLOW
                    If Err.Number = 6 Then
                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 256)

                    End If

                End If

            Else

                'ADD NEXT BYTE WITHOUT OVERFLOW
                AdditionWord.WordByte(3) = FirstWord.WordByte(3) + SecondWord.WordByte(3)

                'IF ANY OVERFLOW OCCURS
                If Err.Number = 6 Then

                    'CLEAR ERROR
                    Err.Clear()

                    'TAKE OVERFLOW BYTE FROM THE CALCULATION
                    AdditionWord.WordByte(3) = CByte(CLng(FirstWord.WordByte(3)) + CLng(SecondWord.WordByte(3)) - 256)

                    'ADD NEXT BYTE WITH OVERFLOW        
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4) + 1

                    'CHECK FOR OVERFLOW
                    If Err.Number = 6 Then
                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 255)

                    End If

                Else
                    'ADD NEXT BYTE WITHOUT OVERFLOW
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4)

                    'IF ANY OVERFLOW OCCURS
                    If Err.Number = 6 Then

                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 256)

                    End If
                End If

            End If

        Else
            'ADD NEXT BYTE
            AdditionWord.WordByte(2) = FirstWord.WordByte(2) + SecondWord.WordByte(2)

            'IF ANY OVERFLOW OCCURS
            If Err.Number = 6 Then


                'CLEAR ERROR
                Err.Clear()

                'TAKE OVERFLOW BYTE FROM THE CALCULATION
                AdditionWord.WordByte(2) = CByte(CLng(FirstWord.WordByte(2)) + CLng(SecondWord.WordByte(2)) - 256)

                'ADD NEXT BYTE INCLUDING OVERFLOW
                AdditionWord.WordByte(3) = FirstWord.WordByte(3) + SecondWord.WordByte(3) + 1

                'IF ANY OVERFLOW OCCURS
                If Err.Number = 6 Then


                    'CLEAR ERROR
                    Err.Clear()

                    'TAKE OVERFLOW BYTE FROM THE CALCULATION
                    AdditionWord.WordByte(3) = CByte(CLng(FirstWord.WordByte(3)) + CLng(SecondWord.WordByte(3)) - 255)

                    'ADD NEXT BYTE INCLUDING OVERFLOW
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4) + 1

                    'IF ANY OVERFLOW OCCURS
                    If Err.Number = 6 Then


                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 255)

                    End If
                Else
                    'ADD NEXT BYTE WITHOUT OVERFLOW
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4)

                    'IF ANY OVERFLOW OCCURS
                    If Err.Number = 6 Then

                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 256)

                    End If
                End If

            Else
                'ADD NEXT BYTE
                AdditionWord.WordByte(3) = FirstWord.WordByte(3) + SecondWord.WordByte(3)

                'IF ANY OVERFLOW OCCURS
                If Err.Number = 6 Then


                    'CLEAR ERROR
                    Err.Clear()

                    'TAKE OVERFLOW BYTE FROM THE CALCULATION
                    AdditionWord.WordByte(3) = CByte(CLng(FirstWord.WordByte(3)) + CLng(SecondWord.WordByte(3)) - 256)

                    'ADD NEXT BYTE INCLUDING OVERFLOW
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4) + 1

                    'IF ANY OVERFLOW OCCURS
                    If Err.Number = 6 Then


                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 255)

                    End If
                Else
                    'ADD NEXT BYTE WITHOUT OVERFLOW
                    AdditionWord.WordByte(4) = FirstWord.WordByte(4) + SecondWord.WordByte(4)

                    'IF ANY OVERFLOW OCCURS
                    If Err.Number = 6 Then

                        'CLEAR ERROR
                        Err.Clear()

                        'TAKE OVERFLOW BYTE FROM THE CALCULATION
                        AdditionWord.WordByte(4) = CByte(CLng(FirstWord.WordByte(4)) + CLng(SecondWord.WordByte(4)) - 256)

                    End If
                End If

            End If

        End If

        Return AdditionWord

    End Function

    ''' <summary>
    ''' Returns the digest of strPass as a hex string. A given string always produces the same
    ''' result, because every starting value and constant is fixed in the code.
    ''' </summary>
    Public Function WordPass(ByVal strPass As String) As String

        ' h0, h1 and h2 are the three chaining words: the rounds start from them, and the digest
        ' is each of them plus the matching register after round 79.
        Dim h0, h1, h2 As New UnsignedWord
        Dim lngMessageLength As Long
        Dim j As Long

        Dim k As Int32
        Dim HashString As String

        ' Slots 0 to 15 hold the packed characters and slots 16 to 79 the expanded schedule. Only
        ' 0 to 15 are created here; the expansion loop fills the rest with words returned by
        ' WordRotate.
        Dim X(79) As UnsignedWord
        Dim i As Int32
        Dim lngCount As Long

        Dim TempWord1, TempWord2, TempWord3 As UnsignedWord

        ' One constant for each group of twenty rounds, assigned from the most significant byte
        ' (4) down to the least significant (1).
        Dim Kt1, Kt2, Kt3, Kt4 As New UnsignedWord

        Kt1.WordByte(4) = &H5A
        Kt1.WordByte(3) = &H82
        Kt1.WordByte(2) = &H79
        Kt1.WordByte(1) = &H99
        Kt2.WordByte(4) = &H6E
        Kt2.WordByte(3) = &HD9
        Kt2.WordByte(2) = &HEB
        Kt2.WordByte(1) = &HA1
        Kt3.WordByte(4) = &H8F
        Kt3.WordByte(3) = &H1B
        Kt3.WordByte(2) = &HBC
        Kt3.WordByte(1) = &HDC
        Kt4.WordByte(4) = &HCA
        Kt4.WordByte(3) = &H62
        Kt4.WordByte(2) = &HC1
        Kt4.WordByte(1) = &HD6

        TempWord1 = New UnsignedWord
        TempWord2 = New UnsignedWord
        TempWord3 = New UnsignedWord

        Dim A As New UnsignedWord
        Dim B As New UnsignedWord
        Dim c As New UnsignedWord

        h0.WordByte(4) = &H67
        h0.WordByte(3) = &H45
        h0.WordByte(2) = &H23
        h0.WordByte(1) = &H1
        h1.WordByte(4) = &HEF
        h1.WordByte(3) = &HCD
        h1.WordByte(2) = &HAB
        h1.WordByte(1) = &H89
        h2.WordByte(4) = &H98
        h2.WordByte(3) = &HBA
        h2.WordByte(2) = &HDC
        h2.WordByte(1) = &HFE

        ' The character count bounds the packing loop and also supplies the length byte stored in
        ' X(15).
        lngMessageLength = Len(strPass)

        ' Every block word starts at zero, so each position after the 0x80 marker adds only zero
        ' bits.
        For i = 0 To 15
            X(i) = New UnsignedWord
            X(i).WordByte(1) = &H0
            X(i).WordByte(2) = &H0
            X(i).WordByte(3) = &H0
            X(i).WordByte(4) = &H0

        Next

        ' Packs four characters per word with the first character of each group in byte 4. The
        ' first character position past the end gets 0x80, and the inner loop stops. Example:
        ' "abc" runs only lngCount 0, giving X(0) bytes 4 to 1 of 0x61, 0x62, 0x63, 0x80. A length
        ' that is a multiple of four puts the marker in byte 4 of the next word, and an empty
        ' string gives X(0) = 0x80000000. The cap of 15 keeps the index inside X(0..15), so
        ' characters after the 64th are ignored.
        For lngCount = 0 To Math.Min(lngMessageLength \ 4, 15)

            For j = 4 To 1 Step -1

                If lngMessageLength > (lngCount * 4) + (4 - j) Then
                    ' Mid is 1-based, so the zero-based character index lngCount*4 + 4 - j gets
                    ' +1.
                    X(lngCount).WordByte(j) = Asc(Mid(strPass, (lngCount * 4) + 4 - j + 1, 1))
                Else
                    X(lngCount).WordByte(j) = &H80
                    Exit For
                End If
            Next j

        Next

        ' Writes the bit length modulo 256 into the lowest byte of the last word, replacing
        ' whatever packing left there. For strings longer than 59 characters that replaces a
        ' character or the marker. Example: "abc" gives 24 = 0x18, and a 32-character string gives
        ' 0.
        X(15).WordByte(1) = (lngMessageLength * 8) Mod 256

        ' Each new word is the XOR of the words 3, 8, 14 and 16 places back, rotated left by one
        ' bit, so every one of X(16..79) depends only on earlier entries.
        For k = 16 To 79

            TempWord1 = WordXOR(X(k - 3), X(k - 8))

            TempWord2 = WordXOR(TempWord1, X(k - 14))

            TempWord3 = WordXOR(TempWord2, X(k - 16))

            X(k) = WordRotate(TempWord3, 1)

        Next

        ' A, B and c point at the same objects as h0 to h2. Since no helper modifies its
        ' arguments, the rounds leave h0 to h2 unchanged until the final additions.
        A = h0
        B = h1
        c = h2

        Dim TEMP, f, AndBC2, w, AndBC, y, Z As New UnsignedWord

        ' Each round builds TEMP = X(i) + A rotated left by 5 + the group constant + a mix of B
        ' and c.
        For i = 0 To 79

            Select Case i

                '0-19

                Case 0 To 19
                    TEMP = X(i)
                    Z = WordRotate(A, 5)
                    TEMP = WordAdd(TEMP, Z)
                    TEMP = WordAdd(TEMP, Kt1)
                    ' Rounds 0 to 19 mix with (B And c) Or (Not B).
                    AndBC = WordAnd(B, c)
                    w = WordNot(B)
                    y = WordOr(AndBC, w)
                    TEMP = WordAdd(TEMP, y)

                    '20-39
                Case 20 To 39
                    TEMP = X(i)
                    Z = WordRotate(A, 5)
                    TEMP = WordAdd(TEMP, Z)
                    TEMP = WordAdd(TEMP, Kt2)
                    ' Rounds 20 to 39 and 60 to 79 use the same XOR mix and differ only in their
                    ' constant.
                    f = WordXOR(B, c)
                    TEMP = WordAdd(TEMP, f)

                    '40-59
                Case 40 To 59
                    TEMP = X(i)
                    Z = WordRotate(A, 5)
                    TEMP = WordAdd(TEMP, Z)
                    TEMP = WordAdd(TEMP, Kt3)
                    ' Rounds 40 to 59 mix with B And c.
                    AndBC2 = WordAnd(B, c)
                    TEMP = WordAdd(TEMP, AndBC2)

                    '60-79
                Case 60 To 79
                    TEMP = X(i)
                    Z = WordRotate(A, 5)
                    TEMP = WordAdd(TEMP, Z)
                    TEMP = WordAdd(TEMP, Kt4)
                    f = WordXOR(B, c)
                    TEMP = WordAdd(TEMP, f)

            End Select

            ' The order is required: c must read B before B takes A, and B must take A before A
            ' takes TEMP. Otherwise a register would be lost in the shift.
            c = WordRotate(B, 30)
            B = A
            A = TEMP

        Next

        ' Folds the round output back into the starting words, with each addition wrapping modulo
        ' 2^32.
        h0 = WordAdd(h0, A)
        h1 = WordAdd(h1, B)
        h2 = WordAdd(h2, c)
        ' Hex does not pad, so a byte below 0x10 gives one digit. For example, bytes 0x0A and 0x12
        ' give "A12", not "0A12". The string is therefore 12 to 24 characters long, depending on
        ' the values.
        HashString = Hex(h0.WordByte(4)) & Hex(h0.WordByte(3)) & Hex(h0.WordByte(2)) & Hex(h0.WordByte(1))
        HashString = HashString & Hex(h1.WordByte(4)) & Hex(h1.WordByte(3)) & Hex(h1.WordByte(2)) & Hex(h1.WordByte(1))
        HashString = HashString & Hex(h2.WordByte(4)) & Hex(h2.WordByte(3)) & Hex(h2.WordByte(2)) & Hex(h2.WordByte(1))
        ' Drops the first four characters. At least 12 are always present, so Remove cannot run
        ' past the end, and the result has 8 to 20 characters.
        HashString = HashString.Remove(0, 4)

        Return HashString

    End Function

    ''' <summary>
    ''' Bitwise XOR of bytes 1 to 4. Index 0 of the result is left at zero.
    ''' </summary>
    Private Function WordXOR(ByVal FirstWord As UnsignedWord, ByVal SecondWord As UnsignedWord) As UnsignedWord

        Dim i As Int32
        Dim XorWord As New UnsignedWord

        For i = 1 To 4

            XorWord.WordByte(i) = FirstWord.WordByte(i) Xor SecondWord.WordByte(i)

        Next

        Return XorWord

    End Function

    ''' <summary>
    ''' Rotates a word left by RotateCount bits, one bit per pass. Before doubling each byte, the
    ''' pass clears that byte's top bit so the Byte multiply cannot overflow, and records the bit in
    ''' a flag named after the byte that receives it. The flags are applied only after all four
    ''' bytes are doubled, so a carried bit is not shifted again. Byte 4's top bit wraps into byte
    ''' 1. Example: 0x80000001 rotated by 1 becomes 0x00000003.
    ''' </summary>
    Private Function WordRotate(ByVal PassedWorkWord As UnsignedWord, ByVal RotateCount As Integer) As UnsignedWord

        Dim LeapByte1, LeapByte2, LeapByte3, LeapByte4 As Boolean
        Dim i, l, j As Integer
        Dim RotateWord As New UnsignedWord
        Dim WorkWord As New UnsignedWord

        ' Works on a copy of indices 0 to 4, so the in-place shifting never alters the caller's
        ' word.
        For i = 0 To WorkWord.WordByte.Length - 1

            WorkWord.WordByte(i) = PassedWorkWord.WordByte(i)

        Next

        ' A RotateCount of 0 or less skips the loop and returns an unchanged copy; a count of 30
        ' takes thirty passes.
        For j = 1 To RotateCount

            LeapByte1 = False
            LeapByte2 = False
            LeapByte3 = False
            LeapByte4 = False

            If WorkWord.WordByte(1) >= &H80 Then
                WorkWord.WordByte(1) = WorkWord.WordByte(1) - &H80
                LeapByte2 = True
            End If

            WorkWord.WordByte(1) = WorkWord.WordByte(1) * 2

            If WorkWord.WordByte(2) >= &H80 Then
                WorkWord.WordByte(2) = WorkWord.WordByte(2) - &H80
                LeapByte3 = True
            End If

            WorkWord.WordByte(2) = WorkWord.WordByte(2) * 2

            If WorkWord.WordByte(3) >= &H80 Then
                WorkWord.WordByte(3) = WorkWord.WordByte(3) - &H80
                LeapByte4 = True
            End If

            WorkWord.WordByte(3) = WorkWord.WordByte(3) * 2

            If WorkWord.WordByte(4) >= &H80 Then
                WorkWord.WordByte(4) = WorkWord.WordByte(4) - &H80
                LeapByte1 = True
            End If

            WorkWord.WordByte(4) = WorkWord.WordByte(4) * 2

            ' Adding 1 cannot overflow here, because a doubled byte is even and at most 254.
            If LeapByte2 = True Then
                WorkWord.WordByte(2) = WorkWord.WordByte(2) + 1
            End If

            If LeapByte3 = True Then
                WorkWord.WordByte(3) = WorkWord.WordByte(3) + 1
            End If

            If LeapByte4 = True Then
                WorkWord.WordByte(4) = WorkWord.WordByte(4) + 1
            End If

            If LeapByte1 = True Then
                WorkWord.WordByte(1) = WorkWord.WordByte(1) + 1
            End If

        Next

        ' Only bytes 1 to 4 go into the result, so its index 0 stays zero.
        For l = 1 To 4

            RotateWord.WordByte(l) = WorkWord.WordByte(l)

        Next

        Return RotateWord

    End Function

    ''' <summary>
    ''' Complements each of bytes 1 to 4; for example, 0x0F becomes 0xF0.
    ''' </summary>
    Private Function WordNot(ByVal FirstWord As UnsignedWord) As UnsignedWord

        Dim i As Int32
        Dim NotWord As New UnsignedWord

        For i = 1 To 4

            NotWord.WordByte(i) = Not FirstWord.WordByte(i)

        Next

        Return NotWord

    End Function

    ''' <summary>
    ''' Bitwise AND of bytes 1 to 4; index 0 of the result stays zero.
    ''' </summary>
    Private Function WordAnd(ByVal FirstWord As UnsignedWord, ByVal SecondWord As UnsignedWord) As UnsignedWord

        Dim i As Int32
        Dim AndWord As New UnsignedWord

        For i = 1 To 4

            AndWord.WordByte(i) = FirstWord.WordByte(i) And SecondWord.WordByte(i)

        Next

        Return AndWord

    End Function

    ''' <summary>
    ''' Bitwise OR of bytes 1 to 4; index 0 of the result stays zero.
    ''' </summary>
    Private Function WordOr(ByVal FirstWord As UnsignedWord, ByVal SecondWord As UnsignedWord) As UnsignedWord

        Dim i As Int32
        Dim outword As New UnsignedWord

        For i = 1 To 4

            outword.WordByte(i) = FirstWord.WordByte(i) Or SecondWord.WordByte(i)

        Next

        Return outword

    End Function

End Class

''' <summary>
''' A 32-bit value stored as four bytes so that Seguridad can work on it with Byte arithmetic.
''' </summary>
Public Class UnsignedWord

    ''' <summary>
    ''' Declares indices 0 to 4. Seguridad uses 1 (least significant) to 4 (most significant) and
    ''' never sets index 0. Each instance gets its own array.
    ''' </summary>
    Public WordByte(4) As Byte

End Class
