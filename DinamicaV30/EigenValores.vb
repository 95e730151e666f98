''' <summary>
''' Computes the eigenvalues of the matrix formed from K1 and the inverted diagonal of M1, and
''' builds one vector per supplied value with a row-by-row recurrence. EigenVal drives the work in a
''' fixed order: it forms the matrix, then balanc, elmhes and hqr transform it in place, and
''' ordena_eigenval sorts the result ascending. Every array is used from index 1 to NGL, and index 0
''' is left unused. The module-level Ki and signo carry state between routines. Ki bounds balanc and
''' balanc900 and is reused as a loop counter in hqr. signo is the value that F2900 hands back to
''' hqr.
''' </summary>
Module EigenValores
    ''' <summary>
    ''' Upper bound of the active block during balancing, read by balanc900. hqr reuses it as a loop
    ''' variable, so balanc resets it on every call.
    ''' </summary>
    Dim Ki As Integer
    Public Function EigenVal(ByVal K1(,) As Double, ByVal M1(,) As Double) As Double()
        Dim a As Double(,) = New Double(NGL, NGL) {}
        Dim b As Double(,) = New Double(NGL, NGL) {}
        Dim eigen As Double() = New Double(NGL) {}
        Dim i As Integer
        '-----------------Pasaje de K1 a matriz A
        For i = 1 To NGL
            ' Only the diagonal of M1 is read, so b holds the inverse of that diagonal. A zero
            ' entry gives Infinity rather than an exception, because this is Double division.
            b(i, i) = 1 / M1(i, i)
        Next
        a = MultMatriz(K1, b)
        ' Order matters: balancing comes first to limit rounding in the later steps. elmhes then
        ' leaves an upper Hessenberg form, which hqr expects.
        balanc(a)
        elmhes(a)
        ' hqr writes only real parts into eigen and keeps imaginary parts to itself, so a complex
        ' pair shows up here as two equal values.
        hqr(a, eigen)
        ordena_eigenval(eigen)
        Return eigen
    End Function
    '--------------------------------------------------------------------------------
    Public Sub balanc(ByRef a(,) As Double)
        Const RADIX As Double = 2
        Const SQRDX As Double = RADIX * RADIX
        Dim last, i, j As Integer
        Dim s, r, g, c As Double
        Dim f As Double
        Dim scale(NGL) As Double
        Dim Mi As Integer = 1

        ' First pass: rows are scanned from the bottom of the active block. A row whose
        ' off-diagonal entries are all zero is swapped to position Ki, the block shrinks by one,
        ' and the scan restarts from the new Ki.
        Ki = NGL
F1000:
        For j = Ki To 1 Step -1
            r = 0
            For i = 1 To j - 1
                r = r + Math.Abs(a(j, i))
            Next
            For i = j + 1 To Ki
                r = r + Math.Abs(a(j, i))
            Next
            If r = 0 Then
                last = Ki
                balanc900(last, j, scale, a)
                Ki = Ki - 1
                GoTo F1000
            End If
        Next
' Second pass: a column with zero off-diagonal entries inside Mi..Ki is swapped to position Mi,
' the block's lower bound rises, and the scan restarts.
F1200:
        For j = Mi To Ki
            c = 0
            For i = Mi To j - 1
                c = c + Math.Abs(a(i, j))
            Next
            For i = j + 1 To Ki
                c = c + Math.Abs(a(i, j))
            Next
            If c = 0 Then
                last = Mi
                balanc900(last, j, scale, a)
                Mi = Mi + 1
                GoTo F1200
            End If
        Next
        For i = 1 To Ki
            scale(i) = 1
        Next
        Dim noconv As Integer
        ' Sweeps repeat until one makes no change, which leaves noconv at 0.
        Do
            noconv = 0
            For i = Mi To Ki
                c = 0
                r = c
                For j = Mi To i - 1
                    c = c + Math.Abs(a(j, i))
                    r = r + Math.Abs(a(i, j))
                Next
                For j = i + 1 To Ki
                    c = c + Math.Abs(a(j, i))
                    r = r + Math.Abs(a(i, j))
                Next
                ' f becomes the power of 2 that brings c, scaled by f squared, within a factor of
                ' 2 of r. For example, c=1 and r=16 give g=8, then f=2 with c=4, then f=4 with
                ' c=16, where the loop stops.
                g = r / RADIX
                f = 1
                s = c + r
                Do While c < g
                    f = f * RADIX
                    c = c * SQRDX
                Loop
                g = r * RADIX
                Do While c >= g
                    f = f / RADIX
                    c = c / SQRDX
                Loop
                ' Scaling is applied only if it cuts the combined norm by more than 5%. Continuing
                ' the example, (16+16)/4=8 is below 0.95*17, so row i is divided by 4 and column i
                ' multiplied by 4, and both norms become 4.
                If (c + r) / f < 0.95 * s Then
                    g = 1 / f
                    scale(i) = scale(i) * f
                    noconv = 1
                    For j = Mi To NGL
                        a(i, j) = a(i, j) * g
                    Next
                    For j = 1 To Ki
                        a(j, i) = a(j, i) * f
                    Next
                End If
            Next
        Loop While noconv = 1
    End Sub
    '--------------------------------------------------------------------------------
    Public Sub balanc900(ByVal Mi As Integer, ByVal ji As Integer, ByVal E() As Double, ByVal aa(,) As Double)
        Dim j As Integer, temp As Double
        Dim h As Integer
        E(Mi) = 1 * ji
        If ji <> Mi Then
            For j = 1 To Ki
                temp = aa(j, ji)
                aa(j, ji) = aa(j, Mi)
                aa(j, Mi) = temp
            Next
            For j = h To NGL
                temp = aa(ji, j)
                aa(ji, j) = aa(Mi, j)
                aa(Mi, j) = temp
            Next
        End If
    End Sub
    '-------------------------------------------------------------------------------
    Public Function elmhes(ByRef a(,) As Double)
        Dim i, m, j As Integer
        Dim x, y As Double
        ' Reduces a to upper Hessenberg form by elimination with partial pivoting, which keeps the
        ' eigenvalues. The multipliers are left below the subdiagonal. With NGL of 2 or less the
        ' matrix already has this form.
        If NGL > 2 Then
            For m = 2 To NGL - 1
                x = 0
                i = m
                ' The pivot is the largest entry in column m-1 at or below row m.
                For j = m To NGL
                    If (Math.Abs(a(j, m - 1)) > Math.Abs(x)) Then
                        x = a(j, m - 1)
                        i = j
                    End If
                Next
                ' Rows and columns are swapped together so the transform stays a similarity.
                If (i <> m) Then
                    For j = m - 1 To NGL
                        y = a(i, j)
                        a(i, j) = a(m, j)
                        a(m, j) = y
                    Next
                    For j = 1 To NGL
                        y = a(j, i)
                        a(j, i) = a(j, m)
                        a(j, m) = y
                    Next
                End If
                ' A zero pivot means the column is already zero below the subdiagonal, so the step
                ' is skipped.
                If (x <> 0.0) Then
                    For i = m + 1 To NGL
                        y = a(i, m - 1)
                        If (y <> 0.0) Then
                            y = y / x
                            a(i, m - 1) = y
                            ' Subtracting y times row m clears a(i, m-1); column m then gains y
                            ' times column i to complete the similarity.
                            For j = m To NGL
                                a(i, j) = a(i, j) - y * a(m, j)
                            Next
                            For j = 1 To NGL
                                a(j, m) = a(j, m) + y * a(j, i)
                            Next
                        End If
                    Next
                End If
            Next
        End If
    End Function
    '-----------------------------------------------------------------
    Public Function hqr(ByRef a(,) As Double, ByRef wr() As Double)
        Dim it, j, k, l, m, MMi, nn As Integer
        Dim a1, b1, r, s, t, u, v, w, x, y, z As Double
        Dim aaa, bbb As Double
        Dim anorm, shift As Double
        Dim MAXIT As Integer = 30
        Dim wi(NGL) As Double

        ' Finds the eigenvalues of the Hessenberg matrix by shifted double-step QR, destroying a.
        ' It deflates one real root or one 2x2 block at a time from the bottom of the active block
        ' 1..nn. anorm sums only the Hessenberg part and serves as the scale when both
        ' neighbouring diagonal entries are zero.
        anorm = Math.Abs(a(1, 1))
        For MMi = 2 To NGL
            For k = MMi - 1 To NGL
                anorm = anorm + Math.Abs(a(MMi, k))
            Next
        Next
        nn = NGL
        shift = 0
        Do
            it = 0
            Do
                ' Scans upward for a subdiagonal entry too small to change the sum of its
                ' neighbours in floating point. k is the top of the unreduced block, or 1 if no
                ' such entry exists.
                For k = nn To 2 Step -1
                    s = Math.Abs(a(k - 1, k - 1)) + Math.Abs(a(k, k))
                    If s = 0.0 Then s = anorm
                    If (Math.Abs(a(k, k - 1)) + s = s) Then
                        GoTo F3
                    End If
                Next
                k = 1
F3:
                x = a(nn, nn)
                ' A single root has split off: its diagonal plus the accumulated shift is an
                ' eigenvalue, and nn drops by one. Once nn is 1 the scan finds nothing, so k=1=nn
                ' and the last root is taken here.
                If k = nn Then
                    wr(nn) = x + shift
                    wi(nn) = 0
                    nn = nn - 1
                    Exit Do
                End If
                y = a(nn - 1, nn - 1)
                w = a(nn, nn - 1) * a(nn - 1, nn)
                ' Two roots come from the trailing 2x2 block. For example, y=3, x=1, w=0 and shift
                ' 0 give a1=1, b1=1 and signo 1. z becomes 2, both wr become 3, and then
                ' wr(nn)=1-0/2=1, giving roots 3 and 1.
                If (k = nn - 1) Then
                    a1 = 0.5 * (y - x)
                    b1 = a1 * a1 + w
                    z = Math.Sqrt(Math.Abs(b1))
                    x = x + shift
                    If b1 >= 0 Then
                        aaa = z
                        bbb = a1
                        F2900(bbb, aaa)
                        z = a1 + signo
                        wr(nn) = x + z
                        wr(nn - 1) = wr(nn)
                        If z <> 0.0 Then wr(nn) = x - w / z
                        wi(nn) = 0
                        wi(nn - 1) = 0
                    Else
                        wr(nn) = x + a1
                        wr(nn - 1) = wr(nn)
                        wi(nn) = z
                        wi(nn - 1) = -z
                    End If
                    nn = nn - 2
                    Exit Do
                End If
                If (it = MAXIT) Then
                End If
                ' After 10 and 20 iterations without deflation, an exceptional shift is applied.
                ' The diagonal moves by x, which accumulates in shift, and x, y and w are replaced
                ' by fixed multiples of the last subdiagonal magnitudes.
                If (it = 10 Or it = 20) Then
                    shift = shift + x
                    For j = 1 To nn
                        a(j, j) = a(j, j) - x
                    Next
                    s = Math.Abs(a(nn, nn - 1)) + Math.Abs(a(nn - 1, nn - 2))
                    y = 0.75 * s
                    x = y
                    w = -0.4375 * s * s
                End If
                it = it + 1
                ' Searches upward from nn-2 for the row MMi where the step can start. v, u and t
                ' are the first column of the two-shift product, scaled by their sum against
                ' overflow. The search stops when two consecutive subdiagonal entries are
                ' negligible.
                For MMi = nn - 2 To 1 Step -1
                    z = a(MMi, MMi)
                    r = x - z
                    s = y - z
                    v = (r * s - w) / a(MMi + 1, MMi) + a(MMi, MMi + 1)
                    u = a(MMi + 1, MMi + 1) - z - r - s
                    t = a(MMi + 2, MMi + 1)
                    s = Math.Abs(v) + Math.Abs(u) + Math.Abs(t)
                    v = v / s
                    u = u / s
                    t = t / s
                    If MMi = 1 Then Exit For
                    r = Math.Abs(a(MMi, MMi - 1)) * (Math.Abs(u) + Math.Abs(t))
                    aaa = Math.Abs(v) * (Math.Abs(a(MMi - 1, MMi - 1)) + Math.Abs(z) + Math.Abs(a(MMi + 1, MMi + 1)))
                    If r + aaa = aaa Then Exit For
                Next
                ' Clears the entries below the subdiagonal that the bulge will pass through.
                For l = MMi + 2 To nn
                    a(l, l - 2) = 0
                    If (l <> MMi + 2) Then
                        a(l, l - 3) = 0
                    End If
                Next
                ' Chases the bulge down with 3-element reflections, using a 2-element one on the
                ' last step. This overwrites the module field Ki.
                For Ki = MMi To nn - 1
                    If (Ki <> MMi) Then
                        v = a(Ki, Ki - 1)
                        u = a(Ki + 1, Ki - 1)
                        t = 0
                        If (Ki <> nn - 1) Then
                            t = a(Ki + 2, Ki - 1)
                        End If
                        x = Math.Abs(v) + Math.Abs(u) + Math.Abs(t)
                        If x <> 0.0 Then
                            v = v / x
                            u = u / x
                            t = t / x
                        End If
                    End If
                    ' s is the norm, given v's sign by F2900 so that v+s never cancels. A zero s
                    ' means no reflection is needed.
                    aaa = Math.Sqrt(v * v + u * u + t * t)
                    bbb = v
                    F2900(bbb, aaa)
                    s = signo
                    If (s <> 0) Then
                        ' On the first step the subdiagonal entry is negated only when the block
                        ' does not start at MMi. Later steps store -s*x, where x is the
                        ' normalizing sum computed above.
                        If (Ki = MMi) Then
                            If (k <> MMi) Then
                                a(Ki, Ki - 1) = -a(Ki, Ki - 1)
                            End If
                        Else
                            a(Ki, Ki - 1) = -s * x
                        End If
                        v = v + s
                        x = v / s
                        y = u / s
                        z = t / s
                        u = u / v
                        t = t / v
                        For j = Ki To nn
                            v = a(Ki, j) + u * a(Ki + 1, j)
                            If (Ki <> nn - 1) Then
                                v = v + t * a(Ki + 2, j)
                                a(Ki + 2, j) = a(Ki + 2, j) - v * z
                            End If
                            a(Ki + 1, j) = a(Ki + 1, j) - v * y
                            a(Ki, j) = a(Ki, j) - v * x
                        Next
                        ' The column update stops at the smaller of nn and Ki+3, the last row a
                        ' one-bulge Hessenberg matrix can fill.
                        If nn < (Ki + 3) Then
                            m = nn
                        Else
                            m = (Ki + 3)
                        End If
                        For MMi = 1 To m
                            v = x * a(MMi, Ki) + y * a(MMi, Ki + 1)
                            If (Ki <> nn - 1) Then
                                v = v + z * a(MMi, Ki + 2)
                                a(MMi, Ki + 2) = a(MMi, Ki + 2) - v * t
                            End If
                            a(MMi, Ki + 1) = a(MMi, Ki + 1) - v * u
                            a(MMi, Ki) = a(MMi, Ki) - v
                        Next
                    End If
                Next
            Loop
        Loop While nn >= 1
    End Function
    '-------------------------------------------------------------------------------------
    Dim signo As Double
    ''' <summary>
    ''' Sets the shared signo to the magnitude of aaa with the sign of bbb, positive when bbb is
    ''' zero. Callers read signo right after the call.
    ''' </summary>
    Private Sub F2900(ByVal bbb As Double, ByVal aaa As Double)
        If (bbb < 0) Then
            signo = -Math.Abs(aaa)
            Exit Sub
        End If
        signo = Math.Abs(aaa)
    End Sub
    '----------------------------------------------------------------------------------------
    Public Function ordena_eigenval(ByRef vr() As Double)
        ' Bubble-sorts vr ascending over indices 1..NGL, repeating passes until one makes no swap.
        ' Index 0 is never touched.
        Dim i As Integer
        Dim aux1, aux2, counter As Double

        Do
            counter = 0.0
            For i = 2 To NGL
                aux1 = vr(i - 1)
                aux2 = vr(i)
                If vr(i) < vr(i - 1) Then
                    vr(i - 1) = aux2
                    vr(i) = aux1
                    counter = counter + 1
                End If
            Next
        Loop While (counter <> 0.0)
    End Function
    ''' <summary>
    ''' For each w(aux), subtracts w(aux) times M1's diagonal from K1's diagonal. It then fixes the
    ''' first component at 1 and solves each row equal to zero for the next component, reading only
    ''' the three central diagonals. Column aux of the result holds that vector.
    ''' </summary>
    Public Function TorbevanEigenValores(ByVal n As Integer, ByVal K1(,) As Double, ByVal M1(,) As Double, ByVal w As Double(), ByVal Ordenar As String) As Double(,)
        Dim vect As Double(,) = New Double(n, n) {}
        Dim K11 As Double(,) = New Double(n, n) {}
        Dim I, j, aux, aux2, l As Integer
        '-----------------Pasaje de K1 a matriz A
        For I = 1 To n
            For j = 1 To n
                K11(I, j) = K1(I, j)
            Next
        Next
        For aux = 1 To n
            For aux2 = 1 To n
                ' Every diagonal entry is reset for the current aux, so each w starts again from
                ' K1.
                K11(aux2, aux2) = K1(aux2, aux2) - M1(aux2, aux2) * w(aux)
            Next
            vect(1, aux) = 1
            ' Row 1 gives K11(1,1)*v1 + K11(1,2)*v2 = 0. For example, 3 and -1 give v2 = 3. This
            ' needs n of at least 2 and a nonzero K11(1,2).
            vect(2, aux) = K11(1, 1) * vect(1, aux) / (-1 * K11(1, 2))
            For l = 3 To n
                ' Row l-1 yields component l from the two before it. The equation of row n is
                ' never imposed.
                vect(l, aux) = (K11(l - 1, l - 2) * vect(l - 2, aux) + K11(l - 1, l - 1) * vect(l - 1, aux)) / (-1 * K11(l - 1, l))
            Next
        Next
        Return vect
    End Function
End Module
