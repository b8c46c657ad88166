''' <summary>
''' Fits a least-squares polynomial of degree nji to samples points. It builds the normal equations,
''' then solves them by Gaussian elimination with partial pivoting and back substitution. xdata and
''' ydata are read from index 1 upward, and index 0 is ignored. Coefficients are written so that
''' dResults(k) holds the coefficient of x^(nji-k): dResults(0) is the highest power and
''' dResults(nji) the constant. When a pivot falls below 1e-7 the function returns False and leaves
''' dResults unchanged.
''' </summary>
Module modGauss
    Public Function Gauss(ByRef dResults() As Single, ByVal samples As Integer, ByVal nji As Integer, ByVal xdata() As Double, ByVal ydata() As Double) As Boolean

        'Gauss()関数、実際の最小二乗的最小化処理を行う
        '参考:多項式近似-Gauss法

        Const MaxArraySize As Integer = 30
        Const MaxNJI As Integer = 8

        ' The fixed bounds limit input to samples ≤ 30 and nji ≤ 7, since m+1 must fit index 8.
        ' Larger values raise IndexOutOfRangeException.
        Dim a(MaxNJI, MaxNJI) As Double
        Dim b(MaxNJI) As Double
        Dim c(MaxNJI) As Double
        Dim x(MaxArraySize) As Double
        Dim y(MaxArraySize) As Double
        Dim d As Double, e As Double, f As Double, g As Double, h As Double
        Dim istop As Boolean = True
        Dim m As Integer, j As Integer
        Dim p As Integer
        Dim k As Integer, l As Integer, n As Integer, i As Integer

        For j = 1 To samples
            x(j) = xdata(j)
            y(j) = ydata(j)
        Next


        n = samples     'サンプル総数
        m = nji         '多項式の次数

        '最小二乗法による正規方程式の係数と定数項の設定
        For i = 1 To m + 1
            For j = 1 To m + 1
                ' Entry (i,j) is the sum of x^(i+j-2). The corner entry is x^0 summed, which is
                ' simply the sample count n.
                If i = 1 And j = 1 Then
                    'C1,1(i,j)
                    d = n
                Else
                    'C1,1以外
                    d = 0.0#
                    For l = 1 To n
                        d = d + x(l) ^ (i + j - 2)
                    Next l
                End If
                a(i, j) = d
            Next j

            d = 0.0#
            ' b(i) is the sum of x^(i-1)·y. Example: points (1,2),(2,3),(3,4) with nji = 1 give a
            ' = [[3,6],[6,14]] and b = [9,20].
            If i = 1 Then
                For l = 1 To n
                    d = d + y(l)
                Next l
            Else
                For l = 1 To n
                    d = d + x(l) ^ (i - 1) * y(l)
                Next l
            End If
            b(i) = d
        Next i

        '正規方程式の解が一意に存在するための必要十分条件：
        '   係数行列が正則であること

        'Gauss法で多項式近似のための正規方程式の解を求める-ここから

        k = 1
        e = 0.0000001 '正則の有無を判定するパラメータ
        For i = 1 To m + 1
            If k = 1 Then

                '絶対値の最大値を求める
                d = Math.Abs(a(i, i))
                j = i

                For l = i + 1 To m + 1
                    ' Picks the row with the largest |a(l,i)| at or below the diagonal. In the
                    ' example, 6 beats 3, so rows 1 and 2 are swapped.
                    If d < Math.Abs(a(l, i)) Then
                        d = Math.Abs(a(l, i))
                        j = l
                    End If
                Next l

                ' If the largest pivot candidate in this column, the last one included, is below
                ' 1e-7, the matrix is treated as singular; k = 0 skips all further elimination and
                ' back substitution.
                If d < e Then

                    '最大値が判定値未満:係数行列が正則でない
                    k = 0
                Else
                    If j <> i Then

                        ' 行の入れ替え
                        For l = i To m + 1
                            g = a(i, l)
                            a(i, l) = a(j, l)
                            a(j, l) = g
                        Next l

                        d = b(i)
                        b(i) = b(j)
                        b(j) = d

                    End If


                    d = a(i, i)
                    If k = 1 Then

                        '前進消去
                        For j = i + 1 To m + 1
                            ' Subtracts h times the pivot row from each lower row. In the example,
                            ' h = 3/6 = 0.5, leaving a(2,2) = 6-7 = -1 and b(2) = 9-10 = -1.
                            h = a(j, i) / d
                            For l = i + 1 To m + 1
                                a(j, l) = a(j, l) - h * a(i, l)
                            Next l
                            b(j) = b(j) - h * b(i)
                        Next j
                    End If


                End If

            End If
        Next i


        '後退代入による近似多項式の係数の決定
        If k = 1 Then

            '最後の行の係数から求め、順に前の行の係数を求める
            c(m + 1) = b(m + 1) / a(m + 1, m + 1)
            ' Solves from the last unknown upward. The example gives c(2) = -1/-1 = 1 and c(1) =
            ' (20-14·1)/6 = 1, so y = 1 + x.
            For i = m To 1 Step -1

                '既に求めた係数との積の和を計算
                f = 0.0#
                For j = i + 1 To m + 1
                    f = f + a(i, j) * c(j)
                Next j

                '残りから係数を求める
                c(i) = (b(i) - f) / a(i, i)

            Next i

            '結果を引数へコピーして戻す
            For i = 1 To m + 1
                ' Reverses the order, so the highest-degree coefficient c(m+1) lands in
                ' dResults(0).
                dResults(nji - i + 1) = CType(c(i), Single)
            Next i
        Else
            '正規方程式の解が一意に存在するための必要十分条件を満たさない
            'すなわち、最小二乗法に基づく連立一次方程式（正規方程式）の解が
            '求められない
            istop = False

        End If

        '最小二乗法-多項式近似-連立一次方程式（正規方程式）の解を求めるアルゴリズム：
        'Gauss法-ここまで

        '必要十分条件を満たしていないならFalse
        Return istop
    End Function

End Module
