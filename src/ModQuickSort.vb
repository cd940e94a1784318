' Sorts elements 1 through Num of SortData into ascending order with a quicksort that keeps its
' own stack of range bounds instead of recursing. When Index is given, every swap is applied to it
' too, so it stays parallel to the data. Bounds, stack and pivot live in module fields, so one
' sort must finish before another starts.
Option Explicit On

Module ModQuickSort
    ''' <summary>
    ''' Stack of pending left and right bounds; S points at the top pair and slot 0 is never used.
    ''' </summary>
    Private SL(20) As Short
    Private SR(20) As Short
    Private r, l As Short
    Private I, J As Short
    Private S As Short
    Private AT As Object

    Public Sub QuickSort(ByRef SortData As Object, ByVal Num As Object, Optional ByRef Index As Object = Nothing)
        Dim chkIndex As Boolean

        chkIndex = Not IsNothing(Index)

        S = 1
        '２つの添字をスタックに積む
        SL(S) = 1
        ' Element 0 is never part of the range, so callers keep data in 1..Num; with Num of 0 or
        ' 1, l < r fails and nothing moves.
        SR(S) = CShort(Num)

        Do While 0 < S 'S>0 → スタックが空になるまでループする
            l = SL(S)  '添字をスタックから取り出す
            r = SR(S)
            S -= 1

            '範囲内の要素を並べ替える
            Do While l < r
                I = l
                J = r
                '並べ替えのキーとして中央の要素の値を取り出す
                AT = SortData((r + l) \ 2)
                Do
                    '配列の前からキーより大きい要素を捜す
                    Do While SortData(I) < AT
                        I += 1
                    Loop
                    '配列の後からキーより小さい要素を捜す
                    Do While AT < SortData(J)
                        J -= 1
                    Loop
                    '並べる必要があれば値を入れ換える
                    If I < J Then
                        Swap(SortData(I), SortData(J))
                        If chkIndex Then Swap(Index(I), Index(J))
                    Else
                        Exit Do
                    End If

                    I += 1
                    J -= 1
                Loop

                '新たな範囲の設定
                If I = J Then
                    I += 1
                    J -= 1
                End If

                ' The larger side is pushed and the loop continues on the smaller one, which keeps
                ' the stack shallow; e.g. l=1, r=10, I=6, J=5 pushes 6..10 and continues on 1..5.
                If J - l <= r - I Then
                    If I < r Then
                        S += 1
                        SL(S) = I
                        SR(S) = r
                    End If
                    r = J
                Else
                    If l < J Then
                        S += 1
                        SL(S) = l
                        SR(S) = J
                    End If
                    l = I
                End If
            Loop
        Loop
    End Sub

    Private Sub Swap(ByRef V1 As Object, ByRef V2 As Object)
        Dim WK As Object
        WK = V1
        V1 = V2
        V2 = WK
    End Sub
End Module
