''' <summary>
''' Provides shared helpers that work on flat arrays: modular product and power of square matrices
''' stored row-major, key-driven byte permutations and XOR, seeded pseudo-random sequences, and
''' conversions between Long values, bytes and strings. SwapArray turns a key into a permutation of
''' 0..l-1, which the Permut, DePermut and PermutString overloads then apply. ArrayFromString and
''' StringFromArray map characters to bytes with Asc and Chr, and the string overloads rely on them.
''' power repeatedly calls product, and product keeps every entry reduced through AddMod and MulMod.
''' Every public function except transpose wraps its body in Try/Catch, so a failure yields Nothing,
''' or 0 for Long results, instead of an exception.
''' </summary>
Public Class Matrix
    ''' <summary>
    ''' MM, AA, QQ and RR drive the first generator in RandomArray(X, Y, l). They satisfy MM = AA*QQ
    ''' + RR (48271*44488 + 3399 = 2147483647), which makes the step AA*(X Mod QQ) - RR*(X \ QQ),
    ''' plus MM when the result is negative, equal to AA*X mod MM.
    ''' </summary>
    Private Const MM As Long = 2147483647
    Private Const AA As Long = 48271
    Private Const QQ As Long = 44488
    Private Const RR As Long = 3399
    ''' <summary>
    ''' These drive the second generator and satisfy MMM = AAA*QQQ + RRR (40692*52774 + 3791 =
    ''' 2147483399). MMM is also the modulus for the sums in RandomArray(X(), l).
    ''' </summary>
    Private Const MMM As Long = 2147483399
    Private Const AAA As Long = 40692
    Private Const QQQ As Long = 52774
    Private Const RRR As Long = 3791

    ''' <summary>
    ''' Multiplies two (l1+1)x(l1+1) matrices held as flat row-major arrays and reduces every entry
    ''' mod m. Entry (i,j) is the sum over l2 of mx1(i,l2)*mx2(l2,j).
    ''' </summary>
    Public Shared Function product(ByVal mx1() As Long, ByVal mx2() As Long, ByVal m As Long, ByVal l1 As Long) As Array
        'm - mudulul
        'l1+1 - dimensiunea matricei
        'm foarte mare
        Try
            Dim i, j, l2 As Integer
            ' The result takes its size from mx1, so mx1 and mx2 must both hold (l1+1)^2 entries.
            ' Its entries start at 0, which is the starting sum for the accumulation.
            Dim mx3(mx1.Length - 1) As Long
            Dim indx As Long
            For i = 0 To l1
                For j = 0 To l1
                    ' Row-major position of entry (i,j). For example, with l1 = 1 the entry (1,0)
                    ' sits at 1*2+0 = 2.
                    indx = i * (l1 + 1) + j
                    For l2 = 0 To l1
                        ' mx2 is read down column j at index j + (l1+1)*l2. MulMod and AddMod keep
                        ' each partial sum in [0, m), so no step forms a*b or a sum that could
                        ' exceed the Long range.
                        mx3(indx) = AddMod(mx3(indx), MulMod(mx1(i * (l1 + 1) + l2), mx2(j + (l1 + 1) * l2), m), m)
                    Next
                Next
            Next
            Return mx3
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns (a+b) mod m without forming a+b. This holds only when a and b are already in [0, m).
    ''' </summary>
    Private Shared Function AddMod(ByVal a As Long, ByVal b As Long, ByVal m As Long) As Long
        ' The test a >= m-b is the same as a+b >= m. For example, m=10, a=7, b=5: 7 >= 5, so the
        ' function returns 7-5 = 2, which equals 12 mod 10.
        If a >= m - b Then Return a - (m - b)
        Return a + b
    End Function

    ''' <summary>
    ''' Computes (a*b) mod m by double-and-add, so it never forms the full product. The function
    ''' reads one bit of b per iteration.
    ''' </summary>
    Private Shared Function MulMod(ByVal a As Long, ByVal b As Long, ByVal m As Long) As Long
        Dim r As Long = 0
        ' Mod keeps the sign of the dividend, so negative inputs are shifted up into [0, m).
        ' AddMod requires its arguments in that range.
        a = a Mod m
        If a < 0 Then a = a + m
        b = b Mod m
        If b < 0 Then b = b + m
        ' Trace for 6*5 mod 7, where b=5 is 101 in binary. In the first iteration r=6 and a
        ' becomes 5. In the next, the bit is clear and a becomes 3. In the last, r = 6+3 mod 7 =
        ' 2, which equals 30 mod 7.
        While b > 0
            If b Mod 2 <> 0 Then r = AddMod(r, a, m)
            a = AddMod(a, a, m)
            b = b \ 2
        End While
        Return r
    End Function

    ''' <summary>
    ''' Raises the matrix mx1 to the power pw mod modul by repeated squaring through product. If pw
    ''' is 0 or negative, the loop never runs and mx1 itself is returned.
    ''' </summary>
    Public Shared Function power(ByVal mx1() As Long, ByVal pw As Long, ByVal modul As Long, ByVal l1 As Long) As Array
        'm - mudulul
        'l1+1 - dimensiunea matricei
        'm foarte mare
        Try
            Dim mx2(mx1.Length - 1) As Long
            Dim k As Long
            ' mx2 starts as the same array as mx1. product never writes its inputs and always
            ' returns a new array, so squaring mx1 later does not alter mx2.
            mx2 = mx1
            ' After the first halving, k equals pw-1. The bits of pw-1 then choose which squares
            ' multiply into mx2, which already holds A, so the result is A^pw. For pw=3, k goes 5,
            ' then 2 (square to A^2), then 1 (mx2 = A*A^2 = A^3), then 0.
            k = 2 * pw - 1
            While (k > 0)
                k = k \ 2
                If k Mod 2 <> 0 Then
                    mx2 = product(mx2, mx1, modul, l1)
                End If
                mx1 = product(mx1, mx1, modul, l1)
            End While
            Return mx2
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Computes x^n by binary exponentiation with no modulus. Any exception is swallowed, and the
    ''' function then returns 0.
    ''' </summary>
    Public Shared Function powernr(ByVal x As Long, ByVal n As Long) As Long
        Try
            Dim p As Long = 1
            Dim i As Long = n
            While i > 0
                If i Mod 2 <> 0 Then
                    p = p * x
                End If
                x = x * x
                i = i \ 2
            End While
            Return p
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Transposes a square matrix stored row-major. The side length comes from the square root of
    ''' the array length. For a 3x3 matrix, the entry at index 2, which is (0,2), moves to index 6,
    ''' which is (2,0).
    ''' </summary>
    Public Shared Function transpose(ByVal mx() As Long) As Array
        Dim i, j As Long
        Dim nc As Long = Math.Sqrt(mx.Length)
        Dim mxtrans(mx.Length - 1) As Long
        For i = 0 To nc - 1
            For j = 0 To nc - 1
                mxtrans(j * nc + i) = mx(i * nc + j)
            Next
        Next
        Return mxtrans
    End Function

    ''' <summary>
    ''' Gathers the bytes: output(i) = mx(swap(i)), using the permutation that SwapArray derives
    ''' from key for this length. DePermut undoes this for the same key and length.
    ''' </summary>
    Public Shared Function Permut(ByVal mx() As Byte, ByVal key() As Byte) As Array
        Try
            Dim i, len As Long
            Dim swap() As Long
            Dim mxswap() As Byte
            len = mx.Length
            ReDim swap(len - 1)
            ' SwapArray returns a new array, which replaces the one allocated just above.
            swap = SwapArray(len, key)
            ReDim mxswap(len - 1)
            For i = 0 To len - 1
                mxswap(i) = mx(swap(i))
            Next
            Return mxswap
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Scatters the bytes: output(swap(i)) = mx(i), the inverse of Permut. For example, with swap =
    ''' {2,0,1}, Permut turns {a,b,c} into {c,a,b}, and this function turns that back into {a,b,c}.
    ''' </summary>
    Public Shared Function DePermut(ByVal mx() As Byte, ByVal key() As Byte) As Array
        Try
            Dim i, len, lenk As Long
            Dim swap() As Long
            Dim mxswap() As Byte
            len = mx.Length
            ReDim swap(len - 1)
            lenk = key.Length
            swap = SwapArray(len, key)
            ReDim mxswap(len - 1)
            For i = 0 To len - 1
                mxswap(swap(i)) = mx(i)
            Next
            Return mxswap
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Uses the same scatter as DePermut, so it undoes Permut for an equal key and length. The
    ''' result is turned into a string with Chr per byte.
    ''' </summary>
    Public Shared Function PermutString(ByVal mx() As Byte, ByVal key() As Byte) As String
        Try
            Dim i, len As Long
            Dim swap() As Long
            Dim mxswap() As Byte
            len = mx.Length
            ReDim swap(len)
            swap = SwapArray(len, key)
            ReDim mxswap(len - 1)
            For i = 0 To len - 1
                mxswap(swap(i)) = mx(i)
            Next
            Return StringFromArray(mxswap)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Converts the key string to bytes with Asc, then applies the same scatter as DePermut and
    ''' returns the result as characters.
    ''' </summary>
    Public Shared Function PermutString(ByVal mx() As Byte, ByVal key As String) As String
        Try
            Dim k() As Byte
            Dim i, len, lenk As Long
            Dim swap() As Long
            Dim mxswap() As Byte
            len = mx.Length
            ReDim swap(len)
            lenk = key.Length
            ReDim k(key.Length)
            k = ArrayFromString(key)
            swap = SwapArray(len, k)
            ReDim mxswap(len - 1)
            For i = 0 To len - 1
                mxswap(swap(i)) = mx(i)
            Next
            Return StringFromArray(mxswap)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Converts both the text and the key to bytes, then scatters the text as DePermut does. len
    ''' counts characters, which matches the byte count because ArrayFromString yields one byte per
    ''' character.
    ''' </summary>
    Public Shared Function PermutString(ByVal mx As String, ByVal key As String) As String
        Try
            Dim k() As Byte
            Dim m() As Byte
            Dim i, len, lenk As Long
            Dim swap() As Long
            Dim mxswap() As Byte
            len = mx.Length
            ReDim m(len)
            m = ArrayFromString(mx)
            lenk = key.Length
            ReDim k(key.Length)
            k = ArrayFromString(key)
            ReDim swap(len)
            swap = SwapArray(len, k)
            ReDim mxswap(len - 1)
            For i = 0 To len - 1
                mxswap(swap(i)) = m(i)
            Next
            Return StringFromArray(mxswap)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Text is converted to bytes, while the key is already bytes. The scatter is the same as in
    ''' DePermut.
    ''' </summary>
    Public Shared Function PermutString(ByVal mx As String, ByVal key() As Byte) As String
        Try
            Dim m() As Byte
            Dim i, len, lenk As Long
            Dim swap() As Long
            Dim mxswap() As Byte
            len = mx.Length
            ReDim m(len)
            m = ArrayFromString(mx)
            ReDim swap(len)
            lenk = key.Length
            swap = SwapArray(len, key)
            ReDim mxswap(len - 1)
            For i = 0 To len - 1
                mxswap(swap(i)) = m(i)
            Next
            Return StringFromArray(mxswap)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Gathers like Permut(Byte(), Byte()) but takes the key as a string, so it and Permut(Byte(),
    ''' Byte()) produce the same output for equal key bytes.
    ''' </summary>
    Public Shared Function Permut(ByVal mx() As Byte, ByVal key As String) As Array
        Try
            Dim k() As Byte
            Dim i, len, lenk As Long
            Dim swap() As Long
            Dim mxswap() As Byte
            len = mx.Length
            ReDim swap(len)
            lenk = key.Length
            ReDim k(key.Length)
            k = ArrayFromString(key)
            swap = SwapArray(len, k)
            ReDim mxswap(len - 1)
            For i = 0 To len - 1
                mxswap(i) = mx(swap(i))
            Next
            Return mxswap
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns only the permutation of 0..l-1 that SwapArray derives from the key string's Asc
    ''' bytes.
    ''' </summary>
    Public Shared Function Permut(ByVal key As String, ByVal l As Long) As Array
        Try
            Dim k() As Byte
            Dim len As Long
            Dim swap(l) As Long
            len = key.Length
            ReDim k(key.Length)
            k = ArrayFromString(key)
            swap = SwapArray(l, k)
            Return swap
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Returns the permutation of 0..l-1 that SwapArray derives from key, for callers that apply it
    ''' themselves.
    ''' </summary>
    Public Shared Function Permut(ByVal key() As Byte, ByVal l As Long) As Array
        Try
            Dim swap(l) As Long
            swap = SwapArray(l, key)
            Return swap
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' XORs mx with key repeated cyclically, writing into the caller's array and returning that
    ''' same array. Applying it twice with the same key restores the data. An empty key makes i Mod
    ''' 0 throw whenever mx has bytes, so the function returns Nothing.
    ''' </summary>
    Public Shared Function XORArray(ByVal mx() As Byte, ByVal key() As Byte) As Array
        Try
            Dim i, len As Long
            len = mx.Length
            For i = 0 To len - 1
                mx(i) = mx(i) Xor key(i Mod key.Length)
            Next
            Return mx
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' XORs the text with the cycled key on its Asc bytes and returns the result as Chr characters.
    ''' Repeating the call with the same key restores the text.
    ''' </summary>
    Public Shared Function XORString(ByVal mx As String, ByVal key As String) As String
        Try
            Dim k() As Byte
            Dim m() As Byte
            Dim i, len, lenk As Long
            len = mx.Length
            ReDim m(len)
            m = ArrayFromString(mx)
            lenk = key.Length
            ReDim k(lenk)
            k = ArrayFromString(key)
            For i = 0 To len - 1
                m(i) = m(i) Xor k(i Mod lenk)
            Next
            Return StringFromArray(m)
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Maps each character to one byte with Asc, so StringFromArray reverses it through Chr. An
    ''' empty string gives an empty array.
    ''' </summary>
    Public Shared Function ArrayFromString(ByVal key As String) As Array
        Try
            Dim klen, i As Long
            Dim k() As Byte
            klen = Len(key)
            ReDim k(klen - 1)
            For i = 0 To klen - 1
                k(i) = Asc(key.Chars(i))
            Next
            Return k
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Concatenates Chr of each byte. str starts as Nothing, so an empty array returns Nothing
    ''' rather than an empty string.
    ''' </summary>
    Public Shared Function StringFromArray(ByVal key() As Byte) As String
        Try
            Dim len, i As Long
            Dim str As String
            len = key.Length
            For i = 0 To len - 1
                str = str & Chr(key(i))
            Next
            Return str
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Runs two multiplicative generators side by side, X mod MM and Y mod MMM, and outputs their
    ''' difference, shifted up by MM when it is not positive. A seed that reduces to 0 stays at 0,
    ''' because both steps map 0 to 0.
    ''' </summary>
    Public Shared Function RandomArray(ByVal X As Long, ByVal Y As Long, ByVal l As Long) As Array
        Try
            Dim R(), i, z As Long
            X = X Mod MM
            Y = Y Mod MMM
            'pregatirea X,Y
            For i = 1 To 1000
                X = AA * (X Mod QQ) - RR * (X \ QQ)
                If X < 0 Then X = X + MM
                Y = AAA * (Y Mod QQQ) - RRR * (Y \ QQQ)
                If Y < 0 Then Y = Y + MMM
                z = X - Y
                If z <= 0 Then z = z + MM
            Next

            ReDim R(l - 1)
            For i = 0 To l - 1
                X = AA * (X Mod QQ) - RR * (X \ QQ)
                If X < 0 Then X = X + MM
                Y = AAA * (Y Mod QQQ) - RRR * (Y \ QQQ)
                If Y < 0 Then Y = Y + MMM
                z = X - Y
                If z <= 0 Then z = z + MM
                ' z is always positive here, because a non-positive difference has MM added.
                R(i) = z
            Next
            Return R
        Catch ex As Exception
            ' On an exception, the message goes to DisplayMesaj and the function returns Nothing.
            DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Expands a Long seed array into l bytes. Each step replaces X(i Mod len) with the sum of
    ''' eight entries at offsets 1,2,3,5,8,13,21,34, wrapping, mod MMM. The caller's array is
    ''' changed in place. An empty X makes Mod 0 throw, so the function returns Nothing.
    ''' </summary>
    Public Shared Function RandomArray(ByVal X() As Long, ByVal l As Long) As Array
        Try
            Dim i As Long
            Dim r1, len As Long
            Dim randByte() As Byte
            len = X.Length
            'Iniţializeaza
            For i = len To 8191
                r1 = i Mod len
                X(r1) = (X((r1 + 1) Mod len) + X((r1 + 2) Mod len) + X((r1 + 3) Mod len) + X((r1 + 5) Mod len) + X((r1 + 8) Mod len) + X((r1 + 13) Mod len) + X((r1 + 21) Mod len) + X((r1 + 34) Mod len)) Mod MMM
            Next
            ReDim randByte(l - 1)

            For i = 0 To l - 1
                r1 = i Mod len
                X(r1) = (X((r1 + 1) Mod len) + X((r1 + 2) Mod len) + X((r1 + 3) Mod len) + X((r1 + 5) Mod len) + X((r1 + 8) Mod len) + X((r1 + 13) Mod len) + X((r1 + 21) Mod len) + X((r1 + 34) Mod len)) Mod MMM
                ' Each output byte is the low 8 bits of the newly updated state entry.
                randByte(i) = X(r1) Mod 256
            Next
            Return randByte
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Builds l bytes from seed bytes X. Position i below the seed length sums seven seed bytes at
    ''' offsets 1,2,3,5,8,13,21 from i, wrapping. Later positions sum outputs at those offsets
    ''' shifted back by len1.
    ''' </summary>
    Public Shared Function RandomArrayDX(ByVal X() As Byte, ByVal l As Long) As Array
        Try
            Dim i, len1, rnd As Long
            Dim a, b, c, d, e, f, g As Integer
            Dim r1, r2, r3, r4, r5, r6, r7, r8 As Integer
            Dim r(l - 1) As Byte
            len1 = X.Length
            'Iniţializeaza
            For i = 0 To l - 1
                If i < len1 Then

                    r2 = (i + 1) Mod len1
                    r3 = (i + 2) Mod len1
                    r4 = (i + 3) Mod len1
                    r5 = (i + 5) Mod len1
                    r6 = (i + 8) Mod len1
                    r7 = (i + 13) Mod len1
                    r8 = (i + 21) Mod len1
                    a = X(r2)
                    b = X(r3)
                    c = X(r4)
                    d = X(r5)
                    e = X(r6)
                    f = X(r7)
                    g = X(r8)
                    ' Seven bytes sum to at most 1785, and Mod 256 keeps the low byte.
                    rnd = (a + b + c + d + e + f + g) Mod 256
                    r(i) = rnd
                Else

                    ' These indices stay below i, so only outputs already written are read, when
                    ' the seed has at least 22 bytes.
                    r2 = i + 1 - len1
                    r3 = i + 2 - len1
                    r4 = i + 3 - len1
                    r5 = i + 5 - len1
                    r6 = i + 8 - len1
                    r7 = i + 13 - len1
                    r8 = i + 21 - len1
                    a = r(r2)
                    b = r(r3)
                    c = r(r4)
                    d = r(r5)
                    e = r(r6)
                    f = r(r7)
                    g = r(r8)
                    rnd = (a + b + c + d + e + f + g) Mod MMM
                    r(i) = rnd Mod 256
                End If

            Next

            Return r
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Packs each Long as four big-endian bytes, one after another. For example, {258} becomes
    ''' {0,0,1,2}.
    ''' </summary>
    Public Shared Function BytesFromLong(ByVal LongArr() As Long) As Array
        Try
            Dim i, j, len As Long
            Dim bytes() As Byte
            Dim bytetmp(3) As Byte
            len = LongArr.Length
            ReDim bytes(len * 4 - 1)
            For i = 0 To len - 1
                bytetmp = BytesFromLong(LongArr(i))
                For j = 0 To 3
                    bytes(i * 4 + j) = bytetmp(j)
                Next
            Next
            Return bytes
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Splits a value into four big-endian base-256 digits. For 258, the first two digits are 0,
    ''' then 258\256 = 1 leaves 2, giving {0,0,1,2}. A value outside 0..2^32-1 cannot fit the first
    ''' byte, so the function returns Nothing.
    ''' </summary>
    Public Shared Function BytesFromLong(ByVal LongVal As Long) As Array
        Try
            Dim bytes(3) As Byte
            Dim i As Long
            For i = 0 To 3
                bytes(i) = LongVal \ Math.Pow(256, (3 - i))
                LongVal = LongVal - bytes(i) * Math.Pow(256, (3 - i))
            Next
            Return bytes
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Combines the first four elements as big-endian base-256 digits. This reverses
    ''' BytesFromLong(Long): {0,0,1,2} gives 258.
    ''' </summary>
    Public Shared Function LongFromBytes(ByVal Bytes() As Long) As Long
        Try
            Dim i As Long
            Dim sum As Long
            For i = 0 To 3
                sum = sum + CLng(Bytes(i) * Math.Pow(256, (3 - i)))
            Next
            Return sum
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Builds a permutation of 0..l-1 from the key. It starts from the identity and, for each i,
    ''' swaps position i with ((i+1)*key(i Mod len)) Mod l. Because only swaps occur, every index
    ''' appears once. The same key and l always give the same result, which is what lets DePermut
    ''' invert Permut.
    ''' </summary>
    Public Shared Function SwapArray(ByVal l As Long, ByVal key() As Byte) As Array
        Try
            Dim i, len, indx, swp As Long
            Dim SwapMx() As Long
            ReDim SwapMx(l - 1)
            For i = 0 To l - 1
                SwapMx(i) = i
            Next
            len = key.Length
            For i = 0 To l - 1
                ' Example with l=3 and key={1}: i=0 swaps positions 0 and 1, giving {1,0,2}. i=1
                ' swaps 1 and 2, giving {1,2,0}. i=2 swaps 2 and 0, giving {0,2,1}. A key byte of
                ' 0 always swaps with position 0.
                indx = ((i + 1) * key(i Mod len)) Mod l
                swp = SwapMx(i)
                SwapMx(i) = SwapMx(indx)
                SwapMx(indx) = swp
            Next
            Return SwapMx
        Catch ex As Exception
            ' An empty key makes i Mod 0 throw. The message then goes to DisplayMesaj, and the
            ' function returns Nothing.
            DisplayMesaj(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Reduces the value mod 16777213, which is below 256^3, and writes it as three big-endian
    ''' base-256 digits through Chr. For example, 258 becomes Chr(0), Chr(1), Chr(2).
    ''' </summary>
    Public Shared Function StringFromLong(ByVal LongVal As Long) As String
        Try
            Dim i As Long
            Dim str As String
            LongVal = LongVal Mod 16777213
            For i = 0 To 2
                Dim by As Integer
                by = LongVal \ Math.Pow(256, (2 - i))
                str = str & Chr(by)
                LongVal = LongVal - Math.Pow(256, (2 - i)) * by
            Next
            Return str
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Concatenates three characters per value, so the output length is three times the array
    ''' length.
    ''' </summary>
    Public Shared Function StringFromLongs(ByVal LongVal() As Long) As String
        Try
            Dim i, len As Long
            Dim str As String
            len = LongVal.Length
            For i = 0 To len - 1
                str = str & StringFromLong(LongVal(i))
            Next
            Return str
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Reads the first three characters as big-endian base-256 digits using Asc. This reverses
    ''' StringFromLong for values below 16777213.
    ''' </summary>
    Public Shared Function LongFromString(ByVal StringVal As String) As Long
        Try
            Dim i, k As Long
            For i = 0 To 2
                k = k + Math.Pow(256, (2 - i)) * Asc(StringVal.Chars(i))
            Next
            Return k
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Windows start at every character position and step by one, so they overlap: a 6-character
    ''' string yields 4 values, from offsets 0, 1, 2 and 3. A string shorter than three characters
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function LongsFromString(ByVal StringVal As String) As Array
        Try
            Dim LongVal() As Long
            Dim i, j, len As Long
            j = 0
            len = StringVal.Length
            For i = 0 To len - 3
                ReDim Preserve LongVal(j)
                LongVal(j) = LongFromString(StringVal.Substring(i, 3))
                j += 1
            Next
            Return LongVal
        Catch ex As Exception
        End Try
    End Function
End Class
