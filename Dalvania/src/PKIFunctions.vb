Option Strict Off
Option Explicit On 

Imports Microsoft.VisualBasic.VBMath

''' <summary>
''' All members are Shared, and each function wraps its body in Try/Catch. An exception goes to
''' DisplayMesaj, or to MsgBox in StringFromLongs, and the function then returns its default:
''' Nothing for arrays and strings, 0 for Long.
''' </summary>
Public Class PKIFunctions
    ''' <summary>
    ''' MM and AA drive the first generator in RandomArray. QQ = MM \ AA and RR = MM Mod AA
    ''' (2147483647 = 48271 * 44488 + 3399), which lets AA * X Mod MM be reached without forming the
    ''' full product.
    ''' </summary>
    Const MM As Long = 2147483647
    Const AA As Long = 48271
    Const QQ As Long = 44488
    Const RR As Long = 3399

    ''' <summary>
    ''' The second generator uses the same relationship: 2147483399 = 40692 * 52774 + 3791. MMM is
    ''' also the modulus of the additive mixer in the array overload of RandomArray.
    ''' </summary>
    Const MMM As Long = 2147483399
    Const AAA As Long = 40692
    Const QQQ As Long = 52774
    Const RRR As Long = 3791

    ''' <summary>
    ''' Multiplies two square matrices stored row by row in flat arrays, modulo m. l1 is the largest
    ''' row or column index, so the side is l1 + 1 and each array needs (l1 + 1)^2 elements.
    ''' </summary>
    Shared Function product(ByVal mx1() As Long, ByVal mx2() As Long, ByVal m As Long, ByVal l1 As Long) As Array
        Try
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim MODEL() As Long
            ReDim MODEL(UBound(mx1))
            Dim cnt As Long
            For i = 0 To l1
                For j = 0 To l1
                    ' cnt is the flat position of row i, column j; for a 2x2 matrix (l1 = 1), row
                    ' 1, column 0 is index 2.
                    cnt = i * (l1 + 1) + j
                    For k = 0 To l1
                        ' The mx1 index walks row i and the mx2 index walks column j. Reducing
                        ' after each term keeps the running sum below m, and MODEL starts at zero
                        ' from ReDim. The result is a new array, so neither input changes.
                        MODEL(cnt) = (MODEL(cnt) + mx1(i * (l1 + 1) + k) * mx2(j + (l1 + 1) * k)) Mod m
                    Next k
                Next j
            Next i
            product = MODEL
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Raises square matrix mx1 to power pw modulo modul by repeated squaring, with product doing
    ''' every multiplication.
    ''' </summary>
    Shared Function power(ByVal mx1() As Long, ByVal pw As Long, ByVal modul As Long, ByVal l1 As Long) As Array
        Try
            Dim mx2() As Long
            ReDim mx2(UBound(mx1))
            ' mx2 now refers to mx1 itself, and the ReDim'd array is dropped. product never writes
            ' into its arguments, so mx2 simply starts as the first factor A.
            mx2 = mx1
            Dim cnt As Long
            ' Halving 2*pw-1 once gives pw-1, so the loop exponentiates by pw-1 onto an mx2 that
            ' already holds A. For pw = 3, cnt goes 5→2 (mx1 becomes A^2), then 2→1 (mx2 = A*A^2 =
            ' A^3), then 1→0, giving A^3. A pw of 0 or less skips the loop and returns A.
            cnt = 2 * pw - 1
            While (cnt > 0)
                cnt = cnt \ 2
                If (cnt Mod 2) Then
                    mx2 = product(mx2, mx1, modul, l1)
                End If
                ' Squaring after the odd test means mx1 holds A^(2^t) after step t.
                mx1 = product(mx1, mx1, modul, l1)
            End While
            power = mx2
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Plain integer power x^n by square-and-multiply with no modulus; an n of 0 or less returns 1.
    ''' For 3^5 the bits of 5 are 1,0,1, so y becomes 3 and then 3*81 = 243.
    ''' </summary>
    Shared Function powernr(ByVal x As Long, ByVal n As Long) As Long
        Try
            Dim y As Long
            y = 1
            Dim cnt As Long
            cnt = n
            While (cnt > 0)
                If (cnt Mod 2) Then
                    y = y * x
                End If
                cnt = cnt \ 2
                x = x * x
            End While
            powernr = y
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Transposes a square matrix stored row by row. The side m is the square root of the element
    ''' count, so the length must be a perfect square. In a 3x3 matrix, index 2 (row 0, column 2)
    ''' moves to index 6.
    ''' </summary>
    Shared Function transpose(ByVal mx() As Long) As Array
        Try
            Dim i As Long
            Dim j As Long
            Dim m As Long
            Dim maux() As Long
            m = Math.Sqrt(UBound(mx) + 1)
            ReDim maux(UBound(mx))
            For i = 0 To m - 1
                For j = 0 To m - 1
                    maux(j * m + i) = mx(i * m + j)
                Next j
            Next i
            transpose = maux
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds a key-dependent permutation with SwapArray and gathers, so output i is
    ''' mx(Neighbors(i)). DePermut and the PermutString overloads scatter with the same permutation,
    ''' so for the same key and length they undo this.
    ''' </summary>
    Shared Function Permut(ByVal mx() As Byte, ByVal key() As Byte) As Array
        Try
            Dim i As Long
            Dim l As Long
            Dim Neighbors() As Long
            Dim mauxg() As Byte
            l = mx.Length
            ' This ReDim is replaced by SwapArray's array on the next line.
            ReDim Neighbors(l - 1)
            Neighbors = SwapArray(l, key)
            ReDim mauxg(l - 1)
            For i = 0 To l - 1
                mauxg(i) = mx(Neighbors(i))
            Next i
            Permut = mauxg
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Scatters byte i to position Neighbors(i); because Neighbors is a permutation, each slot is
    ''' written once. With Neighbors = {0,2,3,1}, Permut turns {a,b,c,d} into {a,c,d,b}, and
    ''' DePermut puts those back at 0, 2, 3 and 1, giving {a,b,c,d} again.
    ''' </summary>
    Shared Function DePermut(ByVal mx() As Byte, ByVal key() As Byte) As Array
        Try
            Dim i As Long
            Dim l As Long
            Dim l1 As Long
            Dim Neighbors() As Long
            Dim mauxg() As Byte
            l = mx.Length
            ReDim Neighbors(l - 1)
            l1 = key.Length
            Neighbors = SwapArray(l, key)
            ReDim mauxg(l - 1)
            For i = 0 To l - 1
                mauxg(Neighbors(i)) = mx(i)
            Next i
            DePermut = mauxg
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Performs the same scatter as DePermut and returns the bytes as a string through
    ''' StringFromArray.
    ''' </summary>
    Shared Function PermutString(ByVal mx() As Byte, ByVal key() As Byte) As String
        Try
            Dim i As Long
            Dim l As Long
            Dim Neighbors() As Long
            Dim mauxg() As Byte
            l = mx.Length
            ReDim Neighbors(l)
            Neighbors = SwapArray(l, key)
            ReDim mauxg(l - 1)
            For i = 0 To l - 1
                mauxg(Neighbors(i)) = mx(i)
            Next i
            PermutString = StringFromArray(mauxg)
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The string key becomes bytes through ArrayFromString before SwapArray; an empty key makes
    ''' SwapArray divide by zero.
    ''' </summary>
    Shared Function PermutString(ByVal mx() As Byte, ByVal key As String) As String
        Try
            Dim i As Long
            Dim l As Long
            Dim l1 As Long
            Dim Neighbors() As Long
            Dim mauxg() As Byte
            Dim mauxs() As Byte
            l = mx.Length
            ReDim Neighbors(l)
            l1 = key.Length
            ReDim mauxs(key.Length)
            mauxs = ArrayFromString(key)
            Neighbors = SwapArray(l, mauxs)
            ReDim mauxg(l - 1)
            For i = 0 To l - 1
                mauxg(Neighbors(i)) = mx(i)
            Next i
            PermutString = StringFromArray(mauxg)
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The permutation length is the message's character count, which matches the byte count
    ''' ArrayFromString gives.
    ''' </summary>
    Shared Function PermutString(ByVal mx As String, ByVal key As String) As String
        Try
            Dim i As Long
            Dim l As Long
            Dim l1 As Long
            Dim Neighbors() As Long
            Dim mauxg() As Byte
            Dim mauxs() As Byte
            Dim maux() As Byte
            l = mx.Length
            ReDim maux(l)
            maux = ArrayFromString(mx)
            l1 = key.Length
            ReDim mauxs(key.Length)
            mauxs = ArrayFromString(key)
            ReDim Neighbors(l)
            Neighbors = SwapArray(l, mauxs)
            ReDim mauxg(l - 1)
            For i = 0 To l - 1
                mauxg(Neighbors(i)) = maux(i)
            Next i
            PermutString = StringFromArray(mauxg)
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Takes a string message and a byte key; the scatter is otherwise the same as in the byte
    ''' overload.
    ''' </summary>
    Shared Function PermutString(ByVal mx As String, ByVal key() As Byte) As String
        Try
            Dim i As Long
            Dim l As Long
            Dim l1 As Long
            Dim Neighbors() As Long
            Dim mauxg() As Byte
            Dim maux() As Byte
            l = mx.Length
            ReDim maux(l)
            maux = ArrayFromString(mx)
            ReDim Neighbors(l)
            l1 = key.Length
            Neighbors = SwapArray(l, key)
            ReDim mauxg(l - 1)
            For i = 0 To l - 1
                mauxg(Neighbors(i)) = maux(i)
            Next i
            PermutString = StringFromArray(mauxg)
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Gathers in the same direction as the byte-key Permut, with the key first converted from a
    ''' string.
    ''' </summary>
    Shared Function Permut(ByVal mx() As Byte, ByVal key As String) As Array
        Try
            Dim i As Long
            Dim l As Long
            Dim l1 As Long
            Dim Neighbors() As Long
            Dim mauxg() As Byte
            Dim mauxs() As Byte
            l = mx.Length
            ReDim Neighbors(l)
            l1 = key.Length
            ReDim mauxs(key.Length)
            mauxs = ArrayFromString(key)
            Neighbors = SwapArray(l, mauxs)
            ReDim mauxg(l - 1)
            For i = 0 To l - 1
                mauxg(i) = mx(Neighbors(i))
            Next i
            Permut = mauxg
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Returns only the permutation of 0 to l-1 derived from the key, without applying it to any
    ''' data.
    ''' </summary>
    Shared Function Permut(ByVal key As String, ByVal l As Long) As Array
        Try
            Dim l1 As Long
            Dim Neighbors() As Long
            Dim mauxs() As Byte
            ReDim Neighbors(l)
            l1 = key.Length
            ReDim mauxs(key.Length)
            mauxs = ArrayFromString(key)
            Neighbors = SwapArray(l, mauxs)
            Permut = Neighbors
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Byte-key form of the overload above; the result is SwapArray's array itself.
    ''' </summary>
    Shared Function Permut(ByVal key() As Byte, ByVal l As Long) As Array
        Try
            Dim Neighbors() As Long
            ReDim Neighbors(l)
            Neighbors = SwapArray(l, key)
            Permut = Neighbors
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' XORs mx with the key repeated cyclically, writing into mx, so the caller's array is changed
    ''' as well as returned. Applying it twice with the same key restores the data. An empty key
    ''' divides by zero in i Mod key.Length.
    ''' </summary>
    Shared Function XORArray(ByVal mx() As Byte, ByVal key() As Byte) As Array
        Try
            Dim i As Long
            Dim l As Long
            l = mx.Length
            For i = 0 To l - 1
                mx(i) = mx(i) Xor key(i Mod key.Length)
            Next i
            XORArray = mx
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function
    ' Brief Function: XORString - XORs a message with a key
    ' Parameters: mx - message
    '             key - string key
    ' Returns:    encrypted string       
    ' ------------------------------------------------------------------------
    Shared Function XORString(ByVal mx As String, ByVal key As String) As String
        Try
            Dim mauxs() As Byte
            Dim maux() As Byte
            Dim i As Long
            Dim l As Long
            Dim l1 As Long
            l = mx.Length
            ReDim maux(l)
            maux = ArrayFromString(mx)
            l1 = key.Length
            ReDim mauxs(l1)
            mauxs = ArrayFromString(key)
            For i = 0 To l - 1
                ' The key bytes repeat every l1 positions; with key "ab", positions 0, 2 and 4 use
                ' 'a'.
                maux(i) = maux(i) Xor mauxs(i Mod l1)
            Next i
            XORString = StringFromArray(maux)
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ' Brief Function: ArrayFromString - Converts from a string to a byte array
    ' Parameters: key: string to be converted
    ' ------------------------------------------------------------------------
    Shared Function ArrayFromString(ByVal key As String) As Array
        Try
            Dim Bytes() As Byte
            Dim l As Long
            Dim i As Long
            ' Asc turns each character into one byte, so the array has Len(key) entries, and an
            ' empty string gives an empty array.
            l = Len(key)
            ReDim Bytes(l - 1)
            For i = 0 To l - 1
                Bytes(i) = Asc(key.Chars(i))
            Next i
            ArrayFromString = Bytes
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ' Brief Function: StringFromArray - Converts from bytes array to string
    ' Parameters: key: array of bytes
    ' ------------------------------------------------------------------------
    Shared Function StringFromArray(ByVal key() As Byte) As String
        Try
            Dim i As Long
            Dim l As Long
            Dim mystring As String
            l = key.Length
            For i = 0 To l - 1
                ' mystring starts as Nothing, and concatenation treats it as empty. An empty input
                ' array therefore returns Nothing.
                mystring = mystring & Chr(key(i))
            Next i
            StringFromArray = mystring
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Runs two multiplicative congruential generators seeded by X and Y and returns l differences
    ''' in 1 to MM. The same seeds always give the same array.
    ''' </summary>
    Shared Function RandomArray(ByVal X As Long, ByVal Y As Long, ByVal l As Long) As Array
        Try
            Dim Z As Long
            Dim i As Long
            Dim rayleigh() As Long

            ' Each seed is first reduced into its own modulus. A zero seed stays zero, since AA*0
            ' - RR*0 = 0.
            X = X Mod MM
            Y = Y Mod MMM
            ' The first 1000 steps are discarded, so output starts at step 1001 of both sequences.
            For i = 1 To 1000
                X = AA * (X Mod QQ) - RR * (X \ QQ)
                If X < 0 Then
                    X = X + MM
                End If
                Y = AAA * (Y Mod QQQ) - RRR * (Y \ QQQ)
                If Y < 0 Then
                    Y = Y + MMM
                End If
                ' X is below MM and Y below MMM, so X - Y lies between -MMM and MM. Adding MM to
                ' any non-positive value keeps Z in 1 to MM; Z equals MM only when X = Y.
                Z = X - Y
                If Z <= 0 Then
                    Z = Z + MM
                End If
            Next i
            ReDim rayleigh(l - 1)
            For i = 0 To l - 1
                X = AA * (X Mod QQ) - RR * (X \ QQ)
                If X < 0 Then
                    X = X + MM
                End If
                Y = AAA * (Y Mod QQQ) - RRR * (Y \ QQQ)
                If Y < 0 Then
                    Y = Y + MMM
                End If
                Z = X - Y
                If Z <= 0 Then
                    Z = Z + MM
                End If
                rayleigh(i) = Z
            Next i
            RandomArray = rayleigh
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Stretches state array X into l bytes. Each step replaces X(j) with the sum of the entries
    ''' 1,2,3,5,8,13,21,34 places ahead, wrapping at k, modulo MMM. X changes in place, so the
    ''' caller's state advances.
    ''' </summary>
    Shared Function RandomArray(ByVal X() As Long, ByVal l As Long) As Array
        Try
            Dim i As Long
            Dim j As Long
            Dim k As Long
            Dim mx() As Byte
            k = UBound(X) + 1
            ' Runs 8192 - k warm-up steps, or none when k exceeds 8191. With k = 1, every offset
            ' points back to X(0).
            For i = k To 8191
                j = i Mod k
                X(j) = (X((j + 1) Mod k) + X((j + 2) Mod k) + X((j + 3) Mod k) + X((j + 5) Mod k) + X((j + 8) Mod k) + X((j + 13) Mod k) + X((j + 21) Mod k) + X((j + 34) Mod k)) Mod MMM
            Next i
            ReDim mx(l - 1)
            For i = 0 To l - 1
                j = i Mod k
                X(j) = (X((j + 1) Mod k) + X((j + 2) Mod k) + X((j + 3) Mod k) + X((j + 5) Mod k) + X((j + 8) Mod k) + X((j + 13) Mod k) + X((j + 21) Mod k) + X((j + 34) Mod k)) Mod MMM
                ' Mod 256 keeps the low 8 bits of the new state value, which fits a Byte when the
                ' state is non-negative.
                mx(i) = X(j) Mod 256
            Next i
            RandomArray = mx
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Flattens each long into 4 bytes, most significant first, using the scalar overload; element
    ''' i fills bytes 4i to 4i+3.
    ''' </summary>
    Shared Function BytesFromLong(ByVal LongArr() As Long) As Array
        Try
            Dim l As Long
            Dim i As Long
            Dim j As Long
            Dim LongBytes() As Byte
            Dim Bytes(3) As Byte
            l = UBound(LongArr) + 1
            ReDim LongBytes(4 * l - 1)
            For i = 0 To l - 1
                Bytes = BytesFromLong(LongArr(i))
                For j = 0 To 3
                    LongBytes(4 * i + j) = Bytes(j)
                Next
            Next i
            BytesFromLong = LongBytes
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Splits a value in 0 to 4294967295 into four base-256 digits, most significant first, so 258
    ''' gives 0, 0, 1, 2. A negative or larger value produces a digit outside 0-255, and its Byte
    ''' conversion throws into the Catch.
    ''' </summary>
    Shared Function BytesFromLong(ByVal LongVal As Long) As Array
        Try
            Dim j As Long
            Dim Bytes(3) As Byte
            For j = 0 To 3
                ' 256 ^ n is a Double; \ converts both operands to Long and truncates.
                Bytes(j) = LongVal \ 256 ^ (3 - j)
                LongVal = LongVal - (Bytes(j) * 256 ^ (3 - j))
            Next j
            BytesFromLong = Bytes
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Rebuilds a value from the first four entries, most significant first, reversing
    ''' BytesFromLong; {0,0,1,2} gives 258.
    ''' </summary>
    Shared Function LongFromBytes(ByVal Bytes() As Long) As Long
        Try
            Dim j As Long
            Dim LongVal As Long
            For j = 0 To 3
                LongVal = LongVal + CLng(Bytes(j) * 256 ^ (3 - j))
            Next j
            LongFromBytes = LongVal
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Starts from the identity 0..l-1 and swaps each position i with ((i+1) * key byte) Mod l,
    ''' cycling through the key. Swaps only rearrange entries, so the result is always a
    ''' permutation, and the same key and length give the same one. For l = 4 and key {1}, the swaps
    ''' (0,1), (1,2), (2,3), (3,0) yield {0,2,3,1}.
    ''' </summary>
    Shared Function SwapArray(ByVal l As Long, ByVal key() As Byte) As Array
        Try
            Dim Neighbors() As Long
            Dim i As Long
            Dim l1 As Long
            Dim j As Long
            Dim maux As Long
            ReDim Neighbors(l - 1)
            For i = 0 To l - 1
                Neighbors(i) = i
            Next i
            l1 = key.Length
            For i = 0 To l - 1
                j = ((i + 1) * key(i Mod l1)) Mod l
                maux = Neighbors(i)
                Neighbors(i) = Neighbors(j)
                Neighbors(j) = maux
            Next i
            SwapArray = Neighbors
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Encodes a value as three characters, most significant first. After Mod 16777213 the value is
    ''' below 256^3, so 258 becomes Chr(0), Chr(1), Chr(2). Values at or above 16777213 do not come
    ''' back unchanged from LongFromString.
    ''' </summary>
    Shared Function StringFromLong(ByVal LongVal As Long) As String
        Try
            Dim j As Long
            Dim CharVal As Integer
            Dim key As String
            LongVal = LongVal Mod 16777213
            For j = 0 To 2
                CharVal = LongVal \ 256 ^ (2 - j)
                key = key & Chr(CharVal)
                LongVal = LongVal - (256 ^ (2 - j) * CharVal)
            Next j
            StringFromLong = key
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Each element adds three characters, so the string is three times the element count long.
    ''' </summary>
    Shared Function StringFromLongs(ByVal LongVal() As Long) As String
        Try
            Dim key As String
            Dim i As Long
            Dim l As Long
            l = UBound(LongVal) + 1
            For i = 0 To l - 1
                key = key & StringFromLong(LongVal(i))
            Next i
            StringFromLongs = key
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Reads the first three characters as base-256 digits, reversing StringFromLong; fewer than
    ''' three characters throws into the Catch.
    ''' </summary>
    Shared Function LongFromString(ByVal StringVal As String) As Long
        Try
            Dim j As Long
            Dim LongVal As Long
            For j = 0 To 2
                LongVal = LongVal + 256 ^ (2 - j) * Asc(StringVal.Chars(j))
            Next j
            LongFromString = LongVal
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Cuts the string into 3-character groups and ignores 1 or 2 trailing characters, so 7
    ''' characters give two values. A string shorter than 3 leaves LongVal unset, so Nothing is
    ''' returned.
    ''' </summary>
    Shared Function LongsFromString(ByVal StringVal As String) As Array
        Try
            Dim i As Long
            Dim j As Long
            Dim l As Long
            Dim LongVal() As Long
            j = 0
            l = StringVal.Length
            For i = 0 To l - 3 Step 3
                ' ReDim Preserve adds one slot per group and keeps the earlier values.
                ReDim Preserve LongVal(j)
                LongVal(j) = LongFromString(StringVal.Substring(i, 3))
                j = j + 1
            Next i
            LongsFromString = LongVal
        Catch ex As Exception
            Call DisplayMesaj(ex.Message)
        End Try
    End Function

End Class
