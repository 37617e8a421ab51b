''' <summary>
''' Holds one aligned sequence record and the result of comparing it with another. Compare sets the
''' mismatch count, the mismatch fraction and the zero-based positions that differ. Until Compare
''' runs, unlike and unlikerate are 0 and diff is empty.
''' </summary>
Public Class Dna
    Public name As String
    Public unlike As Integer = 0
    Public unlikerate As Double = 0.0
    Public diff(-1) As Integer
    Public seq As String
    Public Function Show() As String
        Dim x As String
        ' The rate is scaled to percent, so 0.25 shows as 25%. Each position gets a trailing
        ' comma, and seq follows straight after the last one.
        x = name & " " & unlike.ToString & " " & (unlikerate * 100).ToString & "%"
        For i As Integer = 0 To diff.Length - 1
            x &= diff(i).ToString & ","
        Next
        x &= seq
        Return x
    End Function
    Public Function Copy() As Dna
        Dim d As New Dna
        d.name = name
        d.unlike = unlike
        d.unlikerate = unlikerate
        d.seq = seq
        ' The copy gets its own diff array, so a later change to either record's diff does not
        ' affect the other.
        ReDim d.diff(diff.Length - 1)
        Array.Copy(diff, d.diff, diff.Length)
        Return d
    End Function
    Public Function Getchar(a As Integer) As String
        Return seq.ToCharArray()(a)
    End Function
    ''' <summary>
    ''' Only columns past the leading and trailing gaps of both sequences are compared. d1.seq must
    ''' reach at least as far as that overlap.
    ''' </summary>
    Public Sub Compare(d1 As Dna)
        ReDim diff(-1)
        Dim c1() As Char = seq.ToCharArray
        Dim c2() As Char = d1.seq.ToCharArray
        Dim ls As Integer = 0
        Dim le As Integer = Len(seq) - 1
        Dim rs As Integer = 0
        Dim re As Integer = Len(d1.seq) - 1
        For i As Integer = 0 To Len(seq) - 1
            If c1(i) <> "-" Then
                Exit For
            End If
            ls += 1
        Next
        For i As Integer = Len(seq) - 1 To 0 Step -1
            If c1(i) <> "-" Then
                Exit For
            End If
            le -= 1
        Next
        For i As Integer = 0 To Len(d1.seq) - 1
            If c2(i) <> "-" Then
                Exit For
            End If
            rs += 1
        Next
        For i As Integer = Len(d1.seq) - 1 To 0 Step -1
            If c2(i) <> "-" Then
                Exit For
            End If
            re -= 1
        Next

        ' Example: seq "-ACGT-" and d1.seq "--CGAT" give ls 2 and le 4. Columns 2 to 4 hold C/C,
        ' G/G and T/A, so unlike is 1, diff is {4} and unlikerate is 1/3.
        If rs > ls Then
            ls = rs
        End If
        If re < le Then
            le = re
        End If
        ' With no overlapping columns, every position counts as different and diff stays empty.
        If ls > le Then
            unlike = Len(seq)
            unlikerate = 1
            Exit Sub
        End If
        Dim length As Integer = 0
        length = le - ls + 1
        Dim count As Integer = 0
        For i As Integer = ls To le
            If c1(i).Equals(c2(i)) = False Then
                count += 1
                ' diff is emptied above and grows to the mismatch count.
                ReDim Preserve diff(count - 1)
                diff(count - 1) = i
            End If
        Next
        unlike = count
        unlikerate = count / length
    End Sub
End Class
