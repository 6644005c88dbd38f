''' <summary>
''' 数学的な行列演算をサポートするこのライブラリは、
''' 様々な行列演算を実装します
''' </summary>
Module MathMatrix

    ''' <summary>単位行列</summary>
    Public Function Identity(ByVal a As Long) As Matrix1
        ' Builds an a-by-a matrix with 1 on the diagonal. A newly allocated Double array already
        ' holds zeros, so only the diagonal is written. For example, a = 3 gives
        ' [[1,0,0],[0,1,0],[0,0,1]]. Solve-free helpers such as the ^ operator and
        ' EigenDecomposition start from this matrix.
        Dim b As New Matrix1(CInt(a))
        Dim d As Long
        For d = 0 To a - 1
            b.Item(d, d) = 1.0#
        Next d
        Return b
    End Function

    ''' <summary>0 行列 (b = -1 の場合は正方行列)</summary>
    Public Function Zeros(ByVal a As Long, ByVal b As Long) As Matrix1
        ' Passing -1 as the column count reuses the row count, so Zeros(4, -1) is 4x4.
        ' DiagonalMatrix relies on this form, while Zeros(n, 1) gives a column vector.
        If b = -1 Then b = a
        Dim c As New Matrix1(CInt(a), CInt(b))
        c.SetZero()
        Return c
    End Function

    ''' <summary>全成分が 1 の行列 (b = -1 の場合は正方行列)</summary>
    Public Function Ones(ByVal a As Integer, ByVal b As Integer) As Matrix1
        ' Follows the same -1 convention as Zeros: Ones(2, -1) gives [[1,1],[1,1]].
        If b = -1 Then b = a
        Dim c As New Matrix1(a, b)
        c.SetOnes()
        Return c
    End Function

    ''' <summary>ガウス・ジョルダン法による連立一次方程式 A X = B の解</summary>
    Public Function Solve(ByVal a As Matrix1, ByVal b As Matrix1) As Matrix1
        Dim n As Long, m As Long
        Dim i As Long, j As Long, k As Long, ps As Long
        Dim pr As Long, pc As Long
        Dim e As Matrix1, x As Matrix1
        Dim big As Double, tmp As Double, pivinv As Double

        ' Gauss-Jordan elimination with full pivoting. Each step scales one pivot row and clears
        ' its column in every other row of the coefficient copy e. Every row operation is repeated
        ' on the right-hand copy x, so all m columns of b are solved together. The result is an
        ' n-by-m matrix whose column c solves a·X = b's column c.
        n = a.Rows : m = b.Columns
        ' VB array bounds are inclusive, so each of these arrays has n+1 slots, indexed 0 to n.
        Dim used(n) As Long, rowIdx(n) As Long, colIdx(n) As Long
        ' Elimination works on copies so the caller's a and b are left unchanged. Clone allocates
        ' a new Item array; plain assignment would share the caller's array.
        e = a.Clone() : x = b.Clone()
        For i = 0 To n - 1 : used(i) = 0 : Next i
        ' A pivot below this share of a's largest entry is a zero pivot left over from rounding.
        Dim tiny As Double = 0.0#
        ' Sets the singularity threshold to 1e-12 times the largest absolute entry of a. For
        ' example, if the largest entry is 1000, then tiny = 1e-9, and any later pivot at or below
        ' 1e-9 counts as zero. An all-zero a gives tiny = 0.
        For i = 0 To n - 1 : For k = 0 To n - 1 : tiny = Math.Max(tiny, Math.Abs(a.Item(i, k)) * 0.000000000001) : Next k : Next i
        ' Makes one pass per pivot. Each pass picks a new column, so after n passes every column
        ' has been used once.
        For ps = 0 To n - 1
            big = 0.0#
            ' Searches rows and columns not yet pivoted for the entry with the largest magnitude.
            ' Because the test is >=, a tie goes to the entry found later in row-major order. The
            ' search starts from big = 0, so pr and pc are set even when every candidate is zero.
            For i = 0 To n - 1
                If used(i) <> 1 Then
                    For k = 0 To n - 1
                        If used(k) = 0 Then
                            If Math.Abs(e.Item(i, k)) >= big Then
                                big = Math.Abs(e.Item(i, k)) : pr = i : pc = k
                            End If
                        End If
                    Next k
                End If
            Next i
            ' Marks column pc as used, which removes both row pc and column pc from later pivot
            ' searches.
            used(pc) = used(pc) + 1
            ' Swaps rows pr and pc in both e and x, which moves the chosen pivot onto the diagonal
            ' at (pc, pc). Swapping x as well keeps each equation paired with its own right-hand
            ' side.
            If pr <> pc Then
                For k = 0 To n - 1
                    tmp = e.Item(pr, k) : e.Item(pr, k) = e.Item(pc, k)
                    e.Item(pc, k) = tmp
                Next k
                For k = 0 To m - 1
                    tmp = x.Item(pr, k) : x.Item(pr, k) = x.Item(pc, k)
                    x.Item(pc, k) = tmp
                Next k
            End If
            ' Records which rows were swapped at this step, for the column unscrambling done after
            ' the loop.
            rowIdx(ps) = pr : colIdx(ps) = pc
            ' A pivot this small means a is singular to working precision. The method then returns
            ' a parameterless Matrix1, which has 0 rows, 0 columns and no Item array; callers
            ' detect failure by that size.
            If Math.Abs(e.Item(pc, pc)) <= tiny Then
                Return New Matrix1
            End If
            ' Sets the diagonal to 1 before scaling the row. After the multiply, the diagonal
            ' therefore holds 1/pivot. This in-place step is what turns e, column by column, into
            ' the inverse of a.
            pivinv = 1.0# / e.Item(pc, pc)
            e.Item(pc, pc) = 1.0#
            For k = 0 To n - 1 : e.Item(pc, k) = e.Item(pc, k) * pivinv : Next k
            For k = 0 To m - 1 : x.Item(pc, k) = x.Item(pc, k) * pivinv : Next k
            ' Subtracts multiples of the pivot row from every other row, using each row's old
            ' pivot-column entry as the factor. Clearing that entry first means the same
            ' subtraction writes the inverse's column into e.
            For i = 0 To n - 1
                If i <> pc Then
                    tmp = e.Item(i, pc) : e.Item(i, pc) = 0.0#
                    For k = 0 To n - 1
                        e.Item(i, k) = e.Item(i, k) - e.Item(pc, k) * tmp
                    Next k
                    For k = 0 To m - 1
                        x.Item(i, k) = x.Item(i, k) - x.Item(pc, k) * tmp
                    Next k
                End If
            Next i
        Next ps
        ' Walks the recorded pivot pairs from the last slot backward. Wherever the two recorded
        ' indices differ, it swaps those two columns of e.
        For k = n To 1 Step -1
            If rowIdx(k) <> colIdx(k) Then
                For j = 0 To n - 1
                    tmp = e.Item(j, rowIdx(k))
                    e.Item(j, rowIdx(k)) = e.Item(j, colIdx(k))
                    e.Item(j, colIdx(k)) = tmp
                Next j
            End If
        Next k
        ' x now holds the solution, one column per right-hand side.
        Return x
    End Function

    ''' <summary>一般的な行列を表す構造体</summary>
    <Serializable()>
    Public Structure Matrix1
        ''' <summary>行数</summary>
        Public Rows As Long
        ''' <summary>列数</summary>
        Public Columns As Long
        ''' <summary>扱われる行列. Item(0行目, 0列目)</summary>
        Public Item(,) As Double

        '----------------------------------------
        ' 0. コンストラクタ
        '----------------------------------------
        ''' <summary>指定されたサイズのメモリを割り当てます</summary>
        Public Sub New(ByVal a As Integer, Optional ByVal b As Integer = -1)
            ' Omitting b, or passing -1, gives a square matrix. The array is sized Rows-by-Columns
            ' with zero-based indices, and every entry starts at 0. A parameterless Matrix1
            ' instead has 0 rows, 0 columns and Item = Nothing. The arithmetic methods return that
            ' empty form when they fail.
            Dim n2 As Integer
            If b = -1 Then n2 = a Else n2 = b
            Rows = a : Columns = n2
            ReDim Item(Rows - 1, Columns - 1)
        End Sub

        ''' <summary>明示的に [変数]=[Matrix1] 型としてキャストする</summary>
        Public Shared Widening Operator CType(ByVal a As Double) As Matrix1
            ' Converts a Double implicitly into a 1x1 matrix. The +, - and * operators treat any
            ' 1x1 operand as a scalar, so m + 2.0 adds 2 to every entry of m.
            Dim b As New Matrix1(1, 1)
            With b
                .Item(0, 0) = a
            End With
            Return b
        End Operator

        '----------------------------------------
        ' 1. 基本演算
        '----------------------------------------
        ''' <summary>行列和</summary>
        Public Shared Operator +(ByVal a As Matrix1, ByVal b As Matrix1) As Matrix1
            Dim n1 As Integer, n2 As Integer
            Dim C As Matrix1
            Dim m1 As Integer, m2 As Integer, i As Integer, j As Integer
            n1 = CInt(a.Rows) : n2 = CInt(a.Columns)
            m1 = CInt(b.Rows) : m2 = CInt(b.Columns)

            Dim v As Matrix1, x As Double
            ' The left operand is checked for 1x1 first. As a result, two 1x1 matrices take this
            ' branch and still give a 1x1 sum. For example, 5 + [[1,2]] gives [[6,7]].
            If n1 = 1 And n2 = 1 Then
                '-------------------
                ' 定数(A) + 行列(B)
                '-------------------
                x = a.Item(0, 0) : C = New Matrix1(m1, m2)
                For i = 0 To m1 - 1
                    For j = 0 To m2 - 1
                        C.Item(i, j) = b.Item(i, j) + x
                    Next j
                Next i
                v = C
            ElseIf m1 = 1 And m2 = 1 Then
                '-------------------
                ' 行列(A) + 定数(B)
                '-------------------
                x = b.Item(0, 0) : C = New Matrix1(n1, n2)
                For i = 0 To n1 - 1
                    For j = 0 To n2 - 1
                        C.Item(i, j) = a.Item(i, j) + x
                    Next j
                Next i
                v = C
            Else
                If n1 <> m1 Or n2 <> m2 Then
                    ' If neither operand is 1x1 and their sizes differ, the result is the empty
                    ' 0x0 matrix rather than an exception.
                    v = New Matrix1 : Return v
                End If
                '------------------------------------
                ' 行列(A) + 行列(B)
                ' 行列(A) と 行列(B) のサイズは等しい
                ' 同じサイズの行列同士の加減算
                '------------------------------------
                C = New Matrix1(n1, n2)
                ' Adds entry by entry; both operands are known to be n1-by-n2 at this point.
                For i = 0 To n1 - 1
                    For j = 0 To n2 - 1
                        C.Item(i, j) = a.Item(i, j) + b.Item(i, j)
                    Next j
                Next i
                v = C
            End If
            Return v
        End Operator

        ''' <summary>行列差</summary>
        Public Shared Operator -(ByVal a As Matrix1, ByVal b As Matrix1) As Matrix1
            Dim n1 As Integer, n2 As Integer
            Dim C As Matrix1
            Dim m1 As Integer, m2 As Integer, i As Integer, j As Integer
            n1 = CInt(a.Rows) : n2 = CInt(a.Columns)
            m1 = CInt(b.Rows) : m2 = CInt(b.Columns)

            Dim v As Matrix1, x As Double
            ' Follows the same scalar-broadcast order as +, but keeps operand order in the
            ' subtraction. For example, 10 - [[1,2]] gives [[9,8]], while [[1,2]] - 10 gives
            ' [[-9,-8]].
            If n1 = 1 And n2 = 1 Then
                '-------------------
                ' 定数(A) - 行列(B)
                '-------------------
                x = a.Item(0, 0) : C = New Matrix1(m1, m2)
                For i = 0 To m1 - 1
                    For j = 0 To m2 - 1
                        C.Item(i, j) = x - b.Item(i, j)
                    Next j
                Next i
                v = C
            ElseIf m1 = 1 And m2 = 1 Then
                '-------------------
                ' 行列(A) - 定数(B)
                '-------------------
                x = b.Item(0, 0) : C = New Matrix1(n1, n2)
                For i = 0 To n1 - 1
                    For j = 0 To n2 - 1
                        C.Item(i, j) = a.Item(i, j) - x
                    Next j
                Next i
                v = C
            Else
                ' Mismatched sizes, with neither operand 1x1, give the empty 0x0 matrix.
                If n1 <> m1 Or n2 <> m2 Then
                    v = New Matrix1 : Return v
                End If
                '------------------------------------
                ' 行列(A) - 行列(B)
                ' 行列(A) と 行列(B) のサイズは等しい
                ' 同じサイズの行列同士の加減算
                '------------------------------------
                C = New Matrix1(n1, n2)
                For i = 0 To n1 - 1
                    For j = 0 To n2 - 1
                        C.Item(i, j) = a.Item(i, j) - b.Item(i, j)
                    Next j
                Next i
                v = C
            End If
            Return v
        End Operator

        ''' <summary>行列積</summary>
        Public Shared Operator *(ByVal a As Matrix1, ByVal b As Matrix1) As Matrix1
            Dim C As Matrix1
            Dim n1 As Integer, n2 As Integer
            Dim n3 As Integer, m1 As Integer, m2 As Integer, m3 As Integer
            Dim i As Integer, j As Integer, k As Integer
            n1 = CInt(a.Rows) : n2 = CInt(a.Columns)
            m1 = CInt(b.Rows) : m2 = CInt(b.Columns)

            Dim v As Matrix1, x As Double
            ' A 1x1 operand scales every entry of the other operand. Otherwise this is the
            ' standard matrix product. The & operator is the entry-by-entry product.
            If n1 = 1 And n2 = 1 Then
                '-------------------
                ' 定数(A) * 行列(B)
                '-------------------
                x = a.Item(0, 0) : C = New Matrix1(m1, m2)
                For i = 0 To m1 - 1
                    For j = 0 To m2 - 1
                        C.Item(i, j) = b.Item(i, j) * x
                    Next j
                Next i
                v = C
            ElseIf m1 = 1 And m2 = 1 Then
                '-------------------
                ' 行列(A) * 定数(B)
                '-------------------
                x = b.Item(0, 0) : C = New Matrix1(n1, n2)
                For i = 0 To n1 - 1
                    For j = 0 To n2 - 1
                        C.Item(i, j) = a.Item(i, j) * x
                    Next j
                Next i
                v = C
            Else
                ' The inner dimensions must agree, so a's column count must equal b's row count.
                ' For example, 2x3 times 3x4 gives 2x4, while 2x3 times 2x3 gives the empty
                ' matrix.
                If n2 <> m1 Then v = New Matrix1 : Return v
                '-----------------------------------
                ' 行列(A) * 行列(B)
                ' 行列 A の 列数 = 行列 B の 行数
                ' 行列の乗算
                '-----------------------------------
                n3 = n1 : m3 = m2
                With C
                    ' ReDim allocates a zeroed array, so each C.Item(i, j) can accumulate its sum
                    ' of products starting from 0.
                    .Rows = n3 : .Columns = m3 : ReDim .Item(n3 - 1, m3 - 1)
                    For i = 0 To n3 - 1
                        For j = 0 To m3 - 1
                            For k = 0 To n2 - 1
                                C.Item(i, j) = C.Item(i, j) + a.Item(i, k) * b.Item(k, j)
                            Next k
                        Next j
                    Next i
                End With
                v = C
            End If

            Return v
        End Operator

        ''' <summary>成分同士の積</summary>
        Public Shared Operator &(ByVal a As Matrix1, ByVal b As Matrix1) As Matrix1
            ' Multiplies entries pairwise (the Hadamard product). For example, [[1,2]] & [[3,4]]
            ' gives [[3,8]]. Any size mismatch returns the empty matrix, and 1x1 operands are not
            ' broadcast here.
            Dim i As Integer, j As Integer
            Dim n1 As Integer, n2 As Integer, C As Matrix1
            n1 = CInt(a.Rows) : n2 = CInt(a.Columns)
            If a.Rows <> b.Rows Or a.Columns <> b.Columns Then Return New Matrix1
            C = New Matrix1(n1, n2)
            For i = 0 To n1 - 1
                For j = 0 To n2 - 1
                    C.Item(i, j) = a.Item(i, j) * b.Item(i, j)
                Next j
            Next i
            Return C
        End Operator

        ''' <summary>乗幕</summary>
        Public Shared Operator ^(ByVal a As Matrix1, ByVal b As Long) As Matrix1
            ' Raises a square matrix to an integer power by repeated multiplication. An exponent
            ' of 0 gives the identity, and 1 gives a. A positive b multiplies the identity by a b
            ' times; for example, a^3 = I·a·a·a. A negative b does the same with the inverse of a,
            ' so a^-2 is Inverse·Inverse. A non-square a gives the empty matrix.
            Dim C As Matrix1, D As Matrix1
            Dim n As Integer, j As Integer
            ' The cost is b matrix products, so each one is O(n^3) and there is no repeated
            ' squaring.
            If a.IsSquare = False Then Return New Matrix1
            n = CInt(a.Rows) : C = New Matrix1(n)
            If b = 0 Then
                C = Identity(n)
            ElseIf b = 1 Then
                C = a
            ElseIf b > 1 Then
                C = Identity(n)
                For j = 1 To b : C *= a : Next j
            ElseIf b < 1 Then
                D = a.Inverse() : C = Identity(n)
                For j = 1 To (b * (-1)) : C *= D : Next j
            End If
            Return C
        End Operator

        ''' <summary>行列が等しいかどうかを調べます</summary>
        Public Shared Operator =(ByVal a As Matrix1, ByVal b As Matrix1) As Boolean
            ' Compares sizes first, then compares every entry with exact Double equality. Values
            ' that differ only by rounding, such as 0.1+0.2 and 0.3, are therefore not equal. Two
            ' empty 0x0 matrices compare equal because the loops never run; ColumnMax and
            ' ColumnMin rely on this.
            Dim n1 As Integer, n2 As Integer, i As Integer, j As Integer
            If a.Rows <> b.Rows Or a.Columns <> b.Columns Then Return False
            n1 = CInt(a.Rows) : n2 = CInt(a.Columns)
            For i = 0 To n1 - 1
                For j = 0 To n2 - 1
                    If a.Item(i, j) <> b.Item(i, j) Then Return False
                Next j
            Next i
            Return True
        End Operator

        ''' <summary>行列が異なるかどうかを調べます</summary>
        Public Shared Operator <>(ByVal a As Matrix1, ByVal b As Matrix1) As Boolean
            ' This is the exact negation of =: it returns True as soon as a size or any single
            ' entry differs.
            Dim n1 As Integer, n2 As Integer, i As Integer, j As Integer
            If a.Rows <> b.Rows Or a.Columns <> b.Columns Then Return True
            n1 = CInt(a.Rows) : n2 = CInt(a.Columns)
            For i = 0 To n1 - 1
                For j = 0 To n2 - 1
                    If a.Item(i, j) <> b.Item(i, j) Then Return True
                Next j
            Next i
            Return False
        End Operator

        '----------------------------------------
        ' 2. メソッド
        ' 2.1 行列設定メソッド
        '----------------------------------------
        ''' <summary>0 行列</summary>
        Public Sub SetZero()
            ' Overwrites every entry in place and keeps the current size.
            For i As Long = 0 To Rows - 1
                For j As Long = 0 To Columns - 1
                    Item(i, j) = 0.0#
                Next j
            Next i
        End Sub

        ''' <summary>全成分が 1 の行列</summary>
        Public Sub SetOnes()
            For i As Long = 0 To Rows - 1
                For j As Long = 0 To Columns - 1
                    Item(i, j) = 1.0#
                Next j
            Next i
        End Sub

        ''' <summary>[0,1) での一様乱数行列</summary>
        Public Sub Randomize(ByVal a As Boolean)
            ' When a is True, the VB random generator is reseeded from the system timer first.
            ' Without reseeding, Rnd continues its existing sequence, which repeats from run to
            ' run. Each entry then gets a value from Rnd in [0, 1).
            If a = False Then
            Else : VBMath.Randomize()
            End If
            Dim i As Long, j As Long
            With Me
                For i = 0 To Me.Rows - 1
                    For j = 0 To Me.Columns - 1
                        .Item(i, j) = Rnd()
                    Next j
                Next i
            End With
        End Sub

        ''' <summary>[min,max] での一様乱数行列</summary>
        Public Sub FillRandomRange(ByVal a As Integer, ByVal b As Integer, ByVal c As Boolean)
            ' The c flag has the same reseeding meaning as in Randomize. Each entry is then filled
            ' from MathUtils.RandomLongInRange(a, b, True).
            If c = False Then
            Else : VBMath.Randomize()
            End If
            Dim i As Long, j As Long
            With Me
                For i = 0 To Me.Rows - 1
                    For j = 0 To Me.Columns - 1
                        .Item(i, j) = MathUtils.RandomLongInRange(a, b, True)
                    Next j
                Next i
            End With
        End Sub

        ''' <summary>行列の行から行への連結</summary>
        Public Sub AppendRows(ByVal m As Matrix1)
            Dim j As Integer, k As Integer
            Dim m1 As Integer, m2 As Integer, n1 As Integer, n2 As Integer
            ' Stacks m below this matrix, in place, when both have the same column count. For
            ' example, a 2x3 matrix followed by a 1x3 matrix becomes 3x3. If the column counts
            ' differ, nothing changes and no error is raised. Because this is a Sub on a
            ' structure, it changes the variable it was called on.
            Dim C As New Matrix1(Rows, Columns)
            m1 = CInt(Rows) : m2 = CInt(Columns)
            n1 = CInt(m.Rows) : n2 = CInt(m.Columns)

            If m2 = n2 Then
                ' VB's ReDim Preserve can only resize the last dimension of an array. Adding rows
                ' changes the first dimension, so the old entries are saved to C first and the
                ' array is reallocated without Preserve.
                C = Me.Clone : Rows = m1 + n1
                ReDim Me.Item(m1 - 1 + n1, m2 - 1)
                For j = 0 To m1 - 1
                    For k = 0 To m2 - 1
                        Me.Item(j, k) = C.Item(j, k)
                    Next k
                Next j
                ' The rows of m go into the new slots, starting at row index m1.
                For j = 0 To n1 - 1
                    For k = 0 To n2 - 1
                        Me.Item(m1 + j, k) = m.Item(j, k)
                    Next k
                Next j
            End If
        End Sub

        ''' <summary>行列の列から列への連結</summary>
        Public Sub AppendColumns(ByVal m As Matrix1)
            Dim j As Integer, k As Integer
            Dim m1 As Integer, m2 As Integer, n1 As Integer, n2 As Integer
            m1 = CInt(Rows) : m2 = CInt(Columns)
            n1 = CInt(m.Rows) : n2 = CInt(m.Columns)
            ' Joins m to the right of this matrix when the row counts match; otherwise nothing
            ' changes. Columns form the last array dimension, so ReDim Preserve can grow it and
            ' keep the existing entries in place.
            If m1 = n1 Then
                Columns = m2 + n2 : ReDim Preserve Me.Item(m1 - 1, m2 - 1 + n2)
                For j = 0 To m1 - 1
                    For k = 0 To n2 - 1
                        Me.Item(j, m2 + k) = m.Item(j, k)
                    Next k
                Next j
            End If
        End Sub

        '----------------------------------------
        ' 2.2 行列変換メソッド
        '----------------------------------------
        ''' <summary>逆行列の計算</summary>
        Public Function Inverse() As Matrix1
            Dim i As Integer, j As Integer, d As Matrix1, Rad As Double
            Dim ps As Integer, k As Integer, n As Integer, ao As Double
            Dim bhp As Integer, pb As Integer
            Dim ang As Double

            ' Computes the inverse in place with Gauss-Jordan elimination and full pivoting. This
            ' is the same scheme as Solve but without a right-hand side. The work happens on a
            ' clone, so this matrix is unchanged. bu marks used pivot columns, while bt and bhs
            ' record each step's row swap.
            d = Clone() : n = CInt(Rows) : ao = 0.0#
            Dim bu(n) As Integer, bt(n) As Integer, bhs(n) As Integer
            For i = 0 To n - 1 : bu(i) = 0 : Next i
            For ps = 0 To n - 1
                ao = 0.0#
                For i = 0 To n - 1
                    If bu(i) <> 1 Then
                        For k = 0 To n - 1
                            If bu(k) = 0 Then
                                ' Picks the largest remaining magnitude among unused rows and
                                ' columns. A later entry wins a tie because the test is >=.
                                If Math.Abs(d.Item(i, k)) >= ao Then
                                    ao = Math.Abs(d.Item(i, k)) : pb = i : bhp = k
                                End If
                            End If
                        Next k
                    End If
                Next i
                bu(bhp) = bu(bhp) + 1
                If pb <> bhp Then
                    For k = 0 To n - 1
                        Rad = d.Item(pb, k) : d.Item(pb, k) = d.Item(bhp, k)
                        d.Item(bhp, k) = Rad
                    Next k
                End If
                bt(ps) = pb : bhs(ps) = bhp
                ' Only an exact zero pivot is treated as singular here; Solve uses a relative
                ' threshold instead. In that case the method returns the empty 0x0 matrix, and the
                ' ^ operator with a negative exponent depends on this result.
                If d.Item(bhp, bhp) = 0.0# Then
                    Return New Matrix1
                End If
                ' Setting the diagonal to 1 before scaling the row leaves 1/pivot there. That is
                ' how the inverse builds up in d without a separate identity matrix.
                ang = 1.0# / d.Item(bhp, bhp)
                d.Item(bhp, bhp) = 1.0#
                For k = 0 To n - 1 : d.Item(bhp, k) = d.Item(bhp, k) * ang : Next k
                ' Clears the pivot column in every other row. Each row uses its old pivot-column
                ' value as the factor, and the cleared slot receives the inverse's entry.
                For i = 0 To n - 1
                    If i <> bhp Then
                        Rad = d.Item(i, bhp) : d.Item(i, bhp) = 0.0#
                        For k = 0 To n - 1
                            d.Item(i, k) = d.Item(i, k) - d.Item(bhp, k) * Rad
                        Next k
                    End If
                Next i
            Next ps
            ' Undoes the row interchanges by swapping the matching columns, in reverse pivot
            ' order. This restores the inverse's column order.
            For i = n - 1 To 0 Step -1
                If bt(i) <> bhs(i) Then
                    For j = 0 To n - 1
                        Rad = d.Item(j, bt(i))
                        d.Item(j, bt(i)) = d.Item(j, bhs(i))
                        d.Item(j, bhs(i)) = Rad
                    Next j
                End If
            Next i
            Return d
        End Function

        '----------------------------------------
        ' 2.3 その他のメソッド
        '----------------------------------------
        ''' <summary>
        ''' J.ヤコビ法/H.ルチスハウザー法
        ''' 実対称行列の固有値を求める
        ''' </summary>
        ''' <remarks>
        ''' 3/26/2015 Ver 1.0
        ''' </remarks>
        Public Function EigenDecomposition() As Matrix1

            ' Cyclic Jacobi rotations find the eigenvalues and eigenvectors of a real symmetric
            ' matrix; a non-symmetric matrix gives the empty result. The off-diagonal entries are
            ' removed one at a time by plane rotations, and those same rotations are accumulated
            ' into Fn. For example, for [[2,1],[1,2]] one rotation with θ = 0 gives t = 1 and h =
            ' 1. The diagonal then becomes 2-1 = 1 and 2+1 = 3, and the eigenvectors are
            ' (1/√2)(1,-1) and (1/√2)(1,1).
            If Not IsSymmetric() Then Return New Matrix1
            Dim n As Long, A As Matrix1, Fn As Matrix1
            Dim r As Long, q As Long, k As Long, j As Long, i As Long, p As Long
            Dim y As Double, b As Double, ao As Double
            Dim ao1 As Double, b1 As Double, bt As Double, bt1 As Double
            Dim nu As Matrix1, xr As Matrix1, tau As Double
            ' Saves the entries because the rotations below overwrite Me.Item, which is shared
            ' with the caller.
            Dim orig As Matrix1 = Me.Clone()

            '-----------------------
            ' 準備
            '-----------------------
            n = Me.Rows
            ' A holds the current diagonal, and xr holds the diagonal as of the last sweep. During
            ' a sweep, nu collects the shifts applied to each diagonal entry; at the end of the
            ' sweep nu is added to xr and A is reset from xr. Adding the shifts once per sweep
            ' limits rounding drift.
            A = New Matrix1(n, 1) : A = Me.Diagonal() '対角成分の抽出
            ' The eigenvector estimates start as the identity, and each rotation is applied to
            ' their columns j and i.
            Fn = New Matrix1(n) : Fn = Identity(n) '固有ベクトル
            xr = New Matrix1(n, 1) : xr = Me.Diagonal()
            nu = New Matrix1(n, 1) : nu = Zeros(n, 1)
            r = 0 : q = 1
            ' Each iteration of this loop is one sweep over the upper triangle, counted by q. The
            ' loop allows at most 50 sweeps.
            Do
                ao = 0.0#
                ' Sums the absolute values of all entries above the diagonal; only the upper
                ' triangle is stored and updated. When the sum reaches exactly 0, the matrix is
                ' diagonal and the sweeps stop.
                For j = 1 To n - 1
                    For i = j + 1 To n
                        ao = ao + Math.Abs(Me.Item(j - 1, i - 1))
                    Next i
                Next j
                If ao = 0 Then
                    Exit Do
                ElseIf q < 4 Then
                    ' For the first three sweeps, only entries larger than 0.2·sum/n² are rotated.
                    ' For example, with n = 3 and a sum of 9, the threshold is 0.2. After that,
                    ' every nonzero entry is rotated.
                    ao1 = 0.2 * ao / (n ^ 2)
                Else
                    ao1 = 0.0#
                End If
                For j = 1 To n - 1
                    For i = j + 1 To n
                        b1 = 100 * Math.Abs(Me.Item(j - 1, i - 1))
                        ' After four sweeps, an entry that is negligible next to both of its
                        ' diagonal entries is set to zero without a rotation. Negligible means
                        ' that adding 100 times its magnitude leaves each diagonal magnitude
                        ' unchanged in Double arithmetic.
                        If q > 4 And Math.Abs(A.Item(j - 1, 0)) + b1 = Math.Abs(A.Item(j - 1, 0)) And Math.Abs(A.Item(i - 1, 0)) + b1 = Math.Abs(A.Item(i - 1, 0)) Then
                            Me.Item(j - 1, i - 1) = 0.0#
                        ElseIf Math.Abs(Me.Item(j - 1, i - 1)) > ao1 Then
                            ' b is the difference between the two diagonal entries. When that
                            ' difference dwarfs the off-diagonal entry, y = entry/b approximates
                            ' tan of the rotation angle directly and avoids overflow in bt
                            ' squared.
                            b = A.Item(i - 1, 0) - A.Item(j - 1, 0)
                            If Math.Abs(b) + b1 = Math.Abs(b) Then
                                y = Me.Item(j - 1, i - 1) / b
                            Else
                                ' Otherwise, with θ = (diagonal difference)/(2·entry), y =
                                ' sign(θ)/(|θ|+√(1+θ²)). This is the smaller root, so the rotation
                                ' angle stays at or below 45 degrees.
                                bt = 0.5 * b / Me.Item(j - 1, i - 1)
                                y = 1.0# / (Math.Abs(bt) + Math.Sqrt(1.0# + (bt ^ 2)))
                                If bt < 0.0# Then y = -y
                            End If
                            ' bt1 is cos, ao is now reused as sin, and tau = sin/(1+cos). The
                            ' updates below use the form x − sin·(y + tau·x), which loses less
                            ' precision than multiplying by cos directly.
                            bt1 = 1.0# / Math.Sqrt(1.0# + (y ^ 2))
                            ao = y * bt1
                            tau = ao / (1.0# + bt1)
                            ' h = tan·entry is subtracted from diagonal j and added to diagonal i.
                            ' Recording the same amount in nu keeps xr consistent at the end of
                            ' the sweep.
                            bt = y * Me.Item(j - 1, i - 1)
                            nu.Item(j - 1, 0) = nu.Item(j - 1, 0) - bt
                            nu.Item(i - 1, 0) = nu.Item(i - 1, 0) + bt
                            A.Item(j - 1, 0) = A.Item(j - 1, 0) - bt
                            A.Item(i - 1, 0) = A.Item(i - 1, 0) + bt
                            ' Rotations write into Me.Item, which is the same array the caller's
                            ' variable holds, so the caller's upper triangle is overwritten during
                            ' this call and restored from orig after the sweeps.
                            Me.Item(j - 1, i - 1) = 0.0#
                            ' The three loops rotate rows and columns j and i while touching only
                            ' upper-triangle entries. The k ranges 1..j-1, j+1..i-1 and i+1..n
                            ' select, for each k, whichever of (k,j) or (j,k) and (k,i) or (i,k)
                            ' lies above the diagonal.
                            For k = 1 To j - 1
                                b1 = Me.Item(k - 1, j - 1) : b = Me.Item(k - 1, i - 1)
                                Me.Item(k - 1, j - 1) = b1 - (ao * (b + (b1 * tau)))
                                Me.Item(k - 1, i - 1) = b + (ao * (b1 - (b * tau)))
                            Next k
                            For k = j + 1 To i - 1
                                b1 = Me.Item(j - 1, k - 1) : b = Me.Item(k - 1, i - 1)
                                Me.Item(j - 1, k - 1) = b1 - (ao * (b + (b1 * tau)))
                                Me.Item(k - 1, i - 1) = b + (ao * (b1 - (b * tau)))
                            Next k
                            For k = i + 1 To n
                                b1 = Me.Item(j - 1, k - 1) : b = Me.Item(i - 1, k - 1)
                                Me.Item(j - 1, k - 1) = b1 - (ao * (b + (b1 * tau)))
                                Me.Item(i - 1, k - 1) = b + (ao * (b1 - (b * tau)))
                            Next k
                            ' Applies the same rotation to columns j and i of Fn, so that Fn's
                            ' columns stay the eigenvectors of the current diagonal entries.
                            For k = 1 To n
                                b1 = Fn.Item(k - 1, j - 1) : b = Fn.Item(k - 1, i - 1)
                                Fn.Item(k - 1, j - 1) = b1 - (ao * (b + (b1 * tau)))
                                Fn.Item(k - 1, i - 1) = b + (ao * (b1 - (b * tau)))
                            Next
                            r = r + 1
                        End If
                    Next i
                Next j
                ' Merges the sweep's accumulated diagonal shifts into xr, then resets A to xr and
                ' clears nu for the next sweep.
                For k = 1 To n
                    xr.Item(k - 1, 0) = xr.Item(k - 1, 0) + nu.Item(k - 1, 0)
                    A.Item(k - 1, 0) = xr.Item(k - 1, 0) : nu.Item(k - 1, 0) = 0.0#
                Next
                q = q + 1

            Loop While q <= 50
            ' Restores the caller's original entries into the shared array. This happens on both
            ' the converged and the failed path.
            Array.Copy(orig.Item, Me.Item, orig.Item.Length)

            ' q goes past 50 only when all 50 sweeps finish without the off-diagonal sum reaching
            ' 0. That counts as failure and returns the empty matrix.
            If q > 50 Then Return New Matrix1

            ' Selection sort in ascending order of eigenvalue. Each eigenvalue swap also swaps the
            ' matching Fn columns, so each value stays paired with its vector. Because the test is
            ' <=, the last of several equal values is chosen.
            For p = 1 To n - 1
                j = p : ao = A.Item(p - 1, 0)
                For i = p + 1 To n
                    If A.Item(i - 1, 0) <= ao Then j = i : ao = A.Item(i - 1, 0)
                Next i
                If j <> p Then
                    A.Item(j - 1, 0) = A.Item(p - 1, 0) : A.Item(p - 1, 0) = ao
                    For i = 1 To n
                        ao = Fn.Item(i - 1, p - 1)
                        Fn.Item(i - 1, p - 1) = Fn.Item(i - 1, j - 1)
                        Fn.Item(i - 1, j - 1) = ao
                    Next i
                End If
            Next p
            ' The result is n-by-(n+1). Column 0 holds the eigenvalues in ascending order, and
            ' column k+1 holds the eigenvector for row k's eigenvalue. Assigning A.Clone()
            ' replaces the allocation on the line before.
            Dim ans As New Matrix1(n, n + 1)
            ans = A.Clone()
            ans.AppendColumns(Fn)
            Return ans

        End Function

        ''' <summary>成分の抽出</summary>
        Public Function Submatrix(ByVal a As Long, ByVal b As Long, ByVal c As Long, ByVal d As Long) As Matrix1
            Dim n As Matrix1, i As Long, j As Long
            ' The bounds are 1-based and inclusive: rows a through c and columns b through d. For
            ' example, Submatrix(2, 1, 3, 2) copies rows 2–3 and columns 1–2 into a 2x2 result.
            n = New Matrix1(c - a + 1, d - b + 1)
            For i = a - 1 To c - 1
                For j = b - 1 To d - 1
                    n.Item(i - a + 1, j - b + 1) = Me.Item(i, j)
                Next j
            Next i
            Return n
        End Function

        ''' <summary>行成分の抽出</summary>
        ''' <param name="a">抽出する行の開始位置</param>
        ''' <param name="b">抽出する行の最終位置</param>
        ''' <returns>抽出された行を含む行列</returns>
        ''' <remarks>
        ''' 12/08/2015 Ver 1.0
        ''' </remarks>
        Public Function RowRange(ByVal a As Long, ByVal b As Long) As Matrix1
            Dim i As Long, j As Long
            ' Copies rows a through b, counted from 1 and inclusive, with every column. For
            ' example, RowRange(2, 3) on a 4x5 matrix gives 2x5.
            RowRange = New Matrix1(b - a + 1, Me.Columns)
            For i = a - 1 To b - 1
                With Me
                    For j = 0 To .Columns - 1
                        RowRange.Item(i - a + 1, j) = .Item(i, j)
                    Next j
                End With
            Next i
        End Function

        ''' <summary>列成分の抽出</summary>
        ''' <param name="a">抽出する列の開始位置</param>
        ''' <param name="b">抽出する列の最終位置</param>
        ''' <returns>抽出された列を含む行列</returns>
        ''' <remarks>
        ''' 12/08/2015 Ver 1.0
        ''' </remarks>
        Public Function ColumnRange(ByVal a As Long, ByVal b As Long) As Matrix1
            Dim i As Long, j As Long
            ' Copies columns a through b, counted from 1 and inclusive, with every row. For
            ' example, ColumnRange(1, 1) gives the first column as Rows-by-1.
            ColumnRange = New Matrix1(Me.Rows, b - a + 1)
            For i = a - 1 To b - 1
                With Me
                    For j = 0 To .Rows - 1
                        ColumnRange.Item(j, i - a + 1) = .Item(j, i)
                    Next j
                End With
            Next i
        End Function

        ''' <summary>正方行列の主対角成分抽出</summary>
        ''' <returns>主対角成分ベクトル</returns>
        ''' <remarks>
        ''' 3/26/2015   Ver 1.0
        ''' </remarks>
        Public Function Diagonal() As Matrix1
            Dim n As Long, i As Long
            ' A non-square matrix gives the empty 0x0 result. Otherwise the diagonal is returned
            ' as an n-by-1 column vector; EigenDecomposition uses it to seed its diagonal
            ' estimates.
            If Not IsSquare() Then
                Diagonal = New Matrix1
            Else
                n = Me.Rows : Diagonal = Zeros(n, 1)
                For i = 0 To n - 1
                    Diagonal.Item(i, 0) = Me.Item(i, i)
                Next
            End If
        End Function

        ''' <summary>ベクトルから対角行列への展開</summary>
        ''' <returns>対角行列</returns>
        ''' <remarks>
        ''' 3/26/2015 Ver 1.0
        ''' </remarks>
        Public Function DiagonalMatrix() As Matrix1
            Dim i As Integer, j As Integer, siz As Long
            Dim finans As Matrix1
            ' An n-by-1 column or 1-by-n row is spread into an n-by-n matrix with those values on
            ' the diagonal. For example, [[1],[2]] becomes [[1,0],[0,2]]. Columns is tested first,
            ' so a 1x1 input takes this branch. Any other shape gives the empty matrix.
            If Me.Columns = 1 Then
                siz = Me.Rows : finans = Zeros(siz, -1)
                For i = 0 To siz - 1
                    For j = 0 To siz - 1
                        finans.Item(i, i) = Item(i, 0)
                    Next j
                Next i
            ElseIf Me.Rows = 1 Then
                siz = Me.Columns : finans = Zeros(siz, -1)
                For i = 0 To siz - 1
                    For j = 0 To siz - 1
                        finans.Item(i, i) = Item(0, i)
                    Next j
                Next i
            Else : Return New Matrix1
            End If
            Return finans
        End Function

        ''' <summary>各列の最大値</summary>
        Public Function ColumnMax() As Matrix1
            Dim max As Double
            Dim i As Long, j As Long, r As Long, r2 As Long, a As Matrix1

            r = Me.Rows : r2 = Me.Columns
            ' The empty 0x0 matrix, or any size with a zero count, gives an empty result before
            ' row 0 is read.
            If Me = New Matrix1 OrElse r = 0 OrElse r2 = 0 Then Return New Matrix1

            a = Zeros(1, r2)
            ' Each column starts from its row-0 value and keeps the largest value found. The
            ' result is a 1-by-Columns row. For example, [[1,5],[3,2]] gives [[3,5]].
            For j = 0 To r2 - 1
                max = Item(0, j)
                For i = 0 To r - 1
                    If max < Item(i, j) Then max = Item(i, j)
                Next i
                a.Item(0, j) = max
            Next j
            Return a
        End Function

        ''' <summary>各列の最小値</summary>
        Public Function ColumnMin() As Matrix1
            Dim min As Double
            Dim i As Long, j As Long, r As Long, r2 As Long, a As Matrix1

            r = Me.Rows : r2 = Me.Columns
            If Me = New Matrix1 OrElse r = 0 OrElse r2 = 0 Then Return New Matrix1

            a = Zeros(1, r2)
            ' Mirrors ColumnMax but keeps the smallest value. For example, [[1,5],[3,2]] gives
            ' [[1,2]].
            For j = 0 To r2 - 1
                min = Item(0, j)
                For i = 0 To r - 1
                    If min > Item(i, j) Then min = Item(i, j)
                Next i
                a.Item(0, j) = min
            Next j
            Return a
        End Function

        ''' <summary>成分の絶対値</summary>
        Public Function Abs() As Matrix1
            Dim i As Long, j As Long, r As Long, r2 As Long
            r = Me.Rows : r2 = Me.Columns
            ' Builds a new matrix of absolute values and leaves this one unchanged.
            Abs = New Matrix1(r, r2) : Abs = Zeros(r, r2)
            For j = 0 To r2 - 1
                For i = 0 To r - 1
                    Abs.Item(i, j) = Math.Abs(Me.Item(i, j))
                Next i
            Next j
        End Function

        ''' <summary>成分の平方根</summary>
        Public Function Sqrt() As Matrix1
            Dim i As Long, j As Long, r As Long, r2 As Long
            r = Me.Rows : r2 = Me.Columns
            Sqrt = New Matrix1(r, r2) : Sqrt = Zeros(r, r2)
            For j = 0 To r2 - 1
                For i = 0 To r - 1
                    ' Takes the square root of each entry. Negative entries become NaN, since
                    ' Math.Sqrt returns NaN for them.
                    Sqrt.Item(i, j) = Math.Sqrt(Me.Item(i, j))
                Next i
            Next j
        End Function

        ''' <summary>成分の乗幕</summary>
        ''' <remarks>
        ''' 3/26/2015 Ver 1.0
        ''' </remarks>
        Public Function Power(ByVal t As Double) As Matrix1
            Dim i As Long, j As Long, r As Long, r2 As Long
            r = Me.Rows : r2 = Me.Columns
            Power = New Matrix1(r, r2) : Power = Zeros(r, r2)
            For j = 0 To r2 - 1
                For i = 0 To r - 1
                    ' Raises each entry to the power t with Math.Pow; for example, Power(2) on
                    ' [[2,3]] gives [[4,9]]. This differs from the ^ operator, which is a matrix
                    ' power.
                    Power.Item(i, j) = Math.Pow(Me.Item(i, j), t)
                Next i
            Next j
        End Function

        ''' <summary>コレスキー分解(対称正定値行列限定)</summary>
        Public Function Cholesky() As Matrix1
            ' Builds the lower-triangular L with L·Lᵀ equal to this matrix. Non-symmetric input
            ' gives the empty result, and so does a non-positive pivot on the diagonal. For
            ' example, [[4,2],[2,5]] gives L = [[2,0],[1,2]].
            If IsSymmetric() = False Then Return New Matrix1
            Dim n As Long, a As New Matrix1, S As New Matrix1 : Dim i As Long, j As Long, k As Long : Dim x As Double
            n = Me.Rows
            a = Me.Clone()
            S = Zeros(n, 1)
            ' Each entry x starts as the stored value minus the dot product of the already
            ' computed L parts of rows i and j. Those parts sit in a's lower triangle. In the
            ' example, row 1's diagonal becomes 5 − 1·1 = 4, so its diagonal entry is 2.
            For i = 0 To n - 1
                For j = i To n - 1
                    x = a.Item(i, j)
                    For k = i - 1 To 0 Step -1 : x = x - a.Item(i, k) * a.Item(j, k) : Next k
                    If i = j Then
                        ' A zero or negative value means the matrix is not positive definite, and
                        ' the empty matrix is returned.
                        If x <= 0 Then Return New Matrix1
                        S.Item(i, 0) = Math.Sqrt(x)
                    Else
                        ' The off-diagonal L entries are written into a's lower triangle, where
                        ' later rows read them. The upper triangle keeps the original values,
                        ' which are still needed as the starting x.
                        a.Item(j, i) = x / S.Item(i, 0)
                    End If
                Next j
            Next i
            Dim ans As Matrix1
            ' The result is taken from a's lower triangle plus the diagonal stored in S. The upper
            ' triangle stays zero, which discards the leftover original values in a.
            ans = Zeros(n, n)
            For i = 0 To n - 1
                For j = 0 To i - 1 : ans.Item(i, j) = a.Item(i, j) : Next j
            Next i
            For i = 0 To n - 1 : ans.Item(i, i) = S.Item(i, 0) : Next i
            Return ans
        End Function

        ''' <summary>行列のコピー</summary>
        Public Function Clone() As Matrix1
            ' Allocates a new Item array and copies each entry. Assigning one Matrix1 to another
            ' copies the structure but shares its Item array, so Clone is needed whenever a copy
            ' will be changed.
            Dim i As Long, j As Long, n As New Matrix1(Rows, Columns)
            With Me
                For i = 0 To n.Rows - 1
                    For j = 0 To n.Columns - 1
                        n.Item(i, j) = .Item(i, j)
                    Next j
                Next i
            End With
            Return n
        End Function

        'メソッド
        ''' <summary>
        ''' 行列を文字列に変換
        ''' </summary>
        ''' <remarks>
        ''' 17 NOV 2015: Ver 1.0
        ''' </remarks>
        Public Overrides Function ToString() As String
            Dim n As String = String.Empty, m1 = Me.Rows, m2 = Me.Columns
            For ax As Integer = 0 To CInt(m1 - 1)
                For ay As Integer = 0 To CInt(m2 - 1)
                    ' Writes each row as its entries, each followed by the same separator string,
                    ' and ends each row with a second string. CStr formats the numbers using the
                    ' current culture.
                    n = n + CStr(Me.Item(ax, ay)) + TextDecoder.DecodeString(-1800167867)
                Next ay
                n = n + TextDecoder.DecodeString(-1800238318)
            Next ax
            ToString = n
        End Function

        ''' <summary>
        ''' 行列の各成分を四捨五入し文字列にする
        ''' </summary>
        ''' <remarks>
        ''' 31 May 2015: Ver 1.0
        ''' </remarks>
        Public Function FormatRounded(ByVal i As Integer) As String
            ' Round Off
            Dim n As String = String.Empty, m1 = Me.Rows, m2 = Me.Columns
            For ax As Integer = 0 To CInt(m1 - 1)
                For ay As Integer = 0 To CInt(m2 - 1)
                    ' Uses the same layout as ToString, but rounds each entry to i decimal places
                    ' with Math.Round. That overload rounds midpoints to even, so 2.5 at 0 digits
                    ' gives 2, and i must lie between 0 and 15.
                    n = n + CStr(Math.Round(Me.Item(ax, ay), i)) + TextDecoder.DecodeString(-1800167867)
                Next ay
                n = n + TextDecoder.DecodeString(-1800238318)
            Next ax
            FormatRounded = n
        End Function

        ''' <summary>転置行列</summary>
        ''' <remarks>
        ''' 3/24/2015 Ver 1.0
        ''' </remarks>
        Public Function Transpose() As Matrix1
            Dim i As Long, j As Long, m1 As Long, m2 As Long, n As Matrix1
            m1 = Rows : m2 = Columns
            ' Swaps the dimensions, so an m1-by-m2 matrix becomes m2-by-m1 with entry (j, i) moved
            ' to (i, j).
            n = New Matrix1(m2, m1)
            For j = 0 To m1 - 1
                For i = 0 To m2 - 1
                    n.Item(i, j) = Me.Item(j, i)
                Next i
            Next j
            Return n
        End Function

        'メソッド
        ''' <summary>正方行列判定メソッド</summary>
        Public Function IsSquare() As Boolean
            ' Depends only on the stored counts; an empty 0x0 matrix counts as square.
            If Me.Columns <> Me.Rows Then
                Return False
            End If
            Return True
        End Function

        ''' <summary>1次元行列判定メソッド</summary>
        Public Function IsVector() As Boolean
            ' A matrix with one row or one column counts; a 1x1 matrix satisfies both tests.
            If Me.Columns = 1 Or Me.Rows = 1 Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>対称行列判定メソッド</summary>
        ''' <remarks>
        ''' 3/26/2015   Ver 1.0
        ''' </remarks>
        Public Function IsSymmetric() As Boolean
            ' Compares each pair above and below the diagonal with exact Double equality, so a
            ' rounding difference of any size makes the result False. EigenDecomposition and
            ' Cholesky both depend on this check.
            If IsSquare() = False Then Return False
            Dim i As Long, j As Long, n As Long : n = Me.Rows
            For i = 0 To n - 1
                For j = i + 1 To n - 1
                    If Me.Item(i, j) <> Me.Item(j, i) Then Return False
                Next j
            Next i
            Return True
        End Function

        ''' <summary>対角行列判定メソッド</summary>
        Public Function IsDiagonal() As Boolean
            ' Only square matrices qualify; the diagonal values themselves may be anything,
            ' including zero.
            If IsSquare() = False Then Return False
            Dim i As Long, j As Long, n As Long : n = Me.Rows
            For i = 0 To n - 1
                For j = 0 To n - 1
                    If i <> j Then
                        If Me.Item(i, j) <> 0 Then Return False
                    End If
                Next j
            Next i
            Return True
        End Function

        ''' <summary>ノルム(実数解)</summary>
        ''' <remarks>
        ''' 3/24/2015   Ver 1.0
        ''' </remarks>
        Public Function Norm(ByVal a As Long) As Double
            Dim i As Long, n1 As Long, n2 As Long, bx As Double
            ' Returns the p-norm (Σ|xᵢ|^a)^(1/a) of a row or column vector, and 0 for anything
            ' else. For example, Norm(2) on [[3,4]] gives 5, and Norm(1) gives 7.
            If Me.IsVector() = False Then Return 0.0#
            n1 = Me.Rows : n2 = Me.Columns
            Norm = 0.0# : bx = 0.0#
            ' A 1x1 matrix takes the row branch, so it returns |x|.
            If n2 >= 1 And n1 = 1 Then
                For i = 1 To n2
                    bx = bx + Math.Pow(Math.Abs(Me.Item(0, i - 1)), a)
                Next i
                Norm = Math.Pow(bx, 1.0# / a)
            ElseIf n1 > 1 And n2 = 1 Then
                For i = 1 To n1
                    bx = bx + Math.Pow(Math.Abs(Me.Item(i - 1, 0)), a)
                Next i
                Norm = Math.Pow(bx, 1.0# / a)
            Else
                Norm = 0.0#
            End If
        End Function

    End Structure

End Module
