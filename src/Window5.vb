' Reads the aligned FASTA text in result\seqsa.fa under the working directory and parses it into
' Dna records. It moves the record whose name contains "your" to the front and draws the alignment
' into four bitmaps shown in picture boxes: the letter grid, the name column, the corner header
' and the position ruler. While loading, it compares every other record with the first and sets
' the field d, which the button later reads to open Window6, Window7 or Window9. All parsing and
' drawing happen once in the constructor; the scroll handlers only move the picture boxes.
Imports System.IO

Public Class Window5

    ''' <summary>
    ''' Stays 2 when no record passes the tests in the constructor, or when the constructor returns
    ''' early because of the path check; the loop over the compared records sets 0 or 1.
    ''' </summary>
    Public d As Integer = 2

    ''' <summary>
    ''' Kept as fields because each bitmap becomes a picture box Image and must outlive the Graphics
    ''' objects that draw on it.
    ''' </summary>
    Private bmp As Bitmap
    Private bmp2 As Bitmap
    Private bmp4 As Bitmap
    Private bmp5 As Bitmap

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim strg As String
        Dim i, j, lenMax As Integer
        Dim result As String
        Dim count As Integer  ' number of sequence
        Dim flgName As Boolean
        Dim dnas() As Dna

        Dim sep() As Char
        Dim strFrag As String

        Dim pos As Integer
        Dim tmpname As String
        Dim tmpseq As String

        Dim appPath As String = Directory.GetCurrentDirectory
        ' Returning here leaves the form showing empty picture boxes with d still at 2.
        If appPath.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Return
        End If


        'open file and output to line by line
        strg = File.ReadAllText(appPath & "\result\seqsa.fa")


        ' Counts every ">" in the text, not only those that start a line, by comparing lengths
        ' with and without them; three headers give 3 records. A file with no ">" gives an empty
        ' array, and the later dnas(0) access throws.
        count = Len(strg) - Len(Replace(strg, ">", ""))

        ReDim dnas(count - 1)
        For i = 0 To dnas.Length - 1
            dnas(i) = New Dna
        Next

        'convert file to calsified dna
        result = Replace(strg, ">", "")
        ' Trace: ">s1 x" CRLF "ACGT" CRLF ">your_q" CRLF "AC-T" CRLF becomes "s1
        ' x$ACGT$your_q$AC-T$", because collapsing "$$" drops blank lines. Bare CR or LF
        ' characters are then just deleted, so only CRLF separates lines.
        result = Replace(result, vbCrLf, "$")
        Do While (InStr(result, "$$") > 0)
            result = Replace(result, "$$", "$")
        Loop
        result = Replace(result, vbLf, "")
        result = Replace(result, vbCr, "")
        flgName = True 'first is name
        sep = New Char() {"$"c}

        strFrag = result
        count = 0  'number of sequence
        ' Pieces must alternate name, sequence, so each record's sequence has to sit on one line;
        ' a wrapped sequence shifts every later name and sequence by one piece.
        For Each strFrag In strFrag.Split(sep)
            ' Pieces beyond the counted records, like the one after a final line break, are ignored.
            If count >= dnas.Length Then Exit For
            If flgName Then
                'now is name
                pos = strFrag.IndexOf(" ")
                If pos > 0 Then
                    strFrag = strFrag.Substring(0, pos)
                End If
                strFrag = Replace(strFrag, "_", " ")
                dnas(count).name = strFrag
            Else
                'now is sequence
                dnas(count).seq = strFrag
                count += 1
            End If
            flgName = Not flgName
        Next

        ' Record 0 is saved first so the swap can put it where the match was. Only the first match
        ' from index 1 onward is swapped, and its name is replaced by the fixed text "your
        ' sequence".
        tmpname = dnas(0).name
        tmpseq = dnas(0).seq

        'move your sequence on the first place
        For i = 1 To dnas.Length - 1
            If (InStr(dnas(i).name, "your") <> 0) Then

                dnas(0).name = "your sequence"
                dnas(0).seq = dnas(i).seq

                dnas(i).name = tmpname
                dnas(i).seq = tmpseq
                Exit For
            End If
        Next

        lenMax = 0
        ' The longest sequence sets the number of grid columns; shorter sequences are padded later
        ' as empty gray cells.
        lenMax = dnas(0).seq.Length

        For j = 1 To dnas.Length - 1
            If dnas(j).seq.Length > lenMax Then
                lenMax = dnas(j).seq.Length
            End If
        Next

        ' Each record's rate to the user's sequence, as Window7 computes it.
        For i = 1 To dnas.Length - 1
            dnas(i).Compare(dnas(0))
        Next

        ' A rate of 0 with a name containing one of the five listed species sets d to 0 and stops.
        ' A rate of 0 with any other name sets d to 1 but keeps searching, so a later listed
        ' species can still win. A nonzero rate of 0.2 or less sets d to 1 and stops. If nothing
        ' matches, d keeps its default of 2.
        For i = 1 To dnas.Length - 1
            If dnas(i).unlikerate = 0 Then
                If InStr(dnas(i).name, "Meloidogyne luci") > 0 Then
                    d = 0
                    Exit For
                ElseIf InStr(dnas(i).name, "Meloidogyne incognita") > 0 Then
                    d = 0
                    Exit For
                ElseIf InStr(dnas(i).name, "Meloidogyne javanica") > 0 Then
                    d = 0
                    Exit For
                ElseIf InStr(dnas(i).name, "Meloidogyne inornata") > 0 Then
                    d = 0
                    Exit For
                ElseIf InStr(dnas(i).name, "Meloidogyne arenaria") > 0 Then
                    d = 0
                    Exit For
                Else
                    d = 1
                End If

            Else
                If dnas(i).unlikerate <= 0.2 Then
                    d = 1
                    Exit For
                End If
            End If
        Next

        ' These graphics only supply the resolution for the new bitmaps; they are disposed and the
        ' variables are then pointed at the bitmaps.
        Dim g As Graphics = PictureBox1.CreateGraphics
        Dim g1 As Graphics = PictureBox3.CreateGraphics
        Dim g2 As Graphics = PictureBox4.CreateGraphics
        Dim g3 As Graphics = PictureBox5.CreateGraphics


        'calculate more needed value
        Dim picWidth As Single
        Dim picHeight As Single
        Dim dnaDist As Single
        dnaDist = 12  'distance of two dna
        ' Each cell is 12 pixels square: 3 records with a longest sequence of 250 give a 3000 by
        ' 36 grid bitmap.
        picWidth = dnaDist * lenMax
        picHeight = dnaDist * dnas.Length

        'initialize values

        bmp = New Bitmap(CInt(picWidth), CInt(picHeight), g)
        bmp2 = New Bitmap(PictureBox3.Width, CInt(picHeight), g1)
        bmp4 = New Bitmap(180, 40, g2)
        bmp5 = New Bitmap(CInt(picWidth), 40, g3)
        g.Dispose()
        g1.Dispose()
        g2.Dispose()
        g3.Dispose()

        g = Graphics.FromImage(bmp)
        g1 = Graphics.FromImage(bmp2)
        g2 = Graphics.FromImage(bmp4)
        g3 = Graphics.FromImage(bmp5)

        g.Clear(PictureBox1.BackColor)
        g1.Clear(PictureBox3.BackColor)
        g2.Clear(PictureBox4.BackColor)
        g3.Clear(PictureBox5.BackColor)

        Dim blackPen As Pen
        Dim fFam As FontFamily
        Dim f As Font
        Dim f2 As Font
        'font2 for position
        Dim strPost As String
        'font text
        Dim txt As String
        Dim txtBrush As SolidBrush
        Dim pt As PointF

        blackPen = New Pen(System.Drawing.Color.Black)
        fFam = New FontFamily("Arial")
        ' Letters are 9 pixels high (12 minus 3) so they fit inside a 12-pixel cell.
        f = New Font(fFam, dnaDist - 3, FontStyle.Regular, GraphicsUnit.Pixel, 2)
        f2 = New Font(fFam, 10, FontStyle.Regular, GraphicsUnit.Pixel, 2)

        txt = "Name"
        txtBrush = New SolidBrush(System.Drawing.Color.Black)
        pt.X = 0
        pt.Y = 18

        g2.DrawLine(blackPen, 0, 0, 180, 40)
        g2.DrawLine(blackPen, 180, 0, 180, 40)
        g2.DrawString(txt, f2, txtBrush, pt)


        txt = "Position"
        pt.X = 100
        pt.Y = 0
        g2.DrawString(txt, f2, txtBrush, pt)

        Dim dnaDistx As Single
        'we find column distance
        dnaDistx = picWidth / lenMax

        Dim dnaDisty As Single

        For i = 0 To lenMax - 1

            strPost = (i + 1).ToString
            pt.X = dnaDistx * i
            pt.Y = 0
            'now drawstring two digit
            If i + 1 < 10 Then
                g3.DrawString(strPost, f2, txtBrush, pt)
            ElseIf i + 1 < 100 Then

                Dim firstDigit As String = strPost.Substring(0, 1)
                g3.DrawString(firstDigit, f2, txtBrush, pt)
                strPost = strPost.Substring(1)
                pt.Y = 10
                g3.DrawString(strPost, f2, txtBrush, pt)
            ElseIf i + 1 < 1000 Then

                Dim firstDigit As String = strPost.Substring(0, 1)
                g3.DrawString(firstDigit, f2, txtBrush, pt)

                Dim secondDigit As String = strPost.Substring(1, 1)
                pt.Y = 10
                g3.DrawString(secondDigit, f2, txtBrush, pt)

                strPost = strPost.Substring(2)
                pt.Y = 20
                g3.DrawString(strPost, f2, txtBrush, pt)
            Else
                Dim firstDigit As String = strPost.Substring(0, 1)
                g3.DrawString(firstDigit, f2, txtBrush, pt)

                Dim secondDigit As String = strPost.Substring(1, 1)
                pt.Y = 10
                g3.DrawString(secondDigit, f2, txtBrush, pt)

                Dim thirdDigit As String = strPost.Substring(2, 1)
                pt.Y = 20
                g3.DrawString(thirdDigit, f2, txtBrush, pt)

                strPost = strPost.Substring(3)
                pt.Y = 30
                g3.DrawString(strPost, f2, txtBrush, pt)
            End If
        Next

        'we find row distance
        dnaDisty = picHeight / dnas.Length

        'draw first row, name
        g.DrawLine(blackPen, 0, 0, picWidth, 0)


        'draw sequence names
        txt = "your sequence"
        pt.X = 0
        pt.Y = 0
        g1.DrawString(txt, f, txtBrush, pt)

        Dim strg1 As String

        ' draw first sequence
        For k = 0 To lenMax - 1
            txtBrush.Color = System.Drawing.Color.LightGray
            ' Mid returns an empty string past the end of a shorter sequence, giving a gray cell
            ' with no letter. The checks are case sensitive, so lowercase letters also stay gray.
            strg1 = Mid(dnas(0).seq, k + 1, 1)
            If strg1 = "A" Then
                txtBrush.Color = Color.Red
            End If
            If strg1 = "T" Then
                txtBrush.Color = Color.LightBlue
            End If
            If strg1 = "G" Then
                txtBrush.Color = Color.Yellow
            End If
            If strg1 = "C" Then
                txtBrush.Color = Color.SpringGreen
            End If
            If strg1 = "-" Then
                txtBrush.Color = Color.LightGray
            End If
            ' draw color
            g.FillRectangle(txtBrush, dnaDistx * k, 0, dnaDistx, dnaDisty)

            txt = strg1  'retrieve dna
            pt.X = dnaDistx * k  'left
            pt.Y = 0  'top
            ' One brush is reused: after the background fill it is set to black for the letter,
            ' and the next cell resets it to gray.
            txtBrush.Color = System.Drawing.Color.Black
            g.DrawString(txt, f, txtBrush, pt)

        Next

        'draw others
        For i = 1 To dnas.Length - 1
            ' Rows from index 1 on are placed at 12 pixels times the index in both the name column
            ' and the grid.
            txt = dnas(i).name
            pt.X = 0
            pt.Y = dnaDisty * i
            txtBrush.Color = System.Drawing.Color.Black
            g1.DrawString(txt, f, txtBrush, pt)

            For j = 0 To lenMax - 1
                strg1 = Mid(dnas(i).seq, j + 1, 1)  'retrieve pos j of dna(i)
                ' assign column color

                txtBrush.Color = System.Drawing.Color.LightGray
                If strg1 = "A" Then
                    txtBrush.Color = Color.Red
                End If

                If strg1 = "T" Then
                    txtBrush.Color = Color.LightBlue
                End If

                If strg1 = "G" Then
                    txtBrush.Color = Color.Yellow
                End If

                If strg1 = "C" Then
                    txtBrush.Color = Color.SpringGreen
                End If

                If strg1 = "-" Then
                    txtBrush.Color = Color.LightGray
                End If
                ' draw color
                g.FillRectangle(txtBrush, dnaDistx * j, dnaDisty * i, dnaDistx, dnaDisty * i)

                txt = strg1  'retrieve dna
                pt.X = dnaDistx * j  'left
                pt.Y = dnaDisty * i  'top
                txtBrush.Color = System.Drawing.Color.Black
                g.DrawString(txt, f, txtBrush, pt)
            Next

            'draw textbox line
            g.DrawLine(blackPen, 0, dnaDisty * i, picWidth, dnaDisty * i)
            g1.DrawLine(blackPen, 0, dnaDisty * i, 180, dnaDisty * i)
        Next
        'draw textbox line
        g.DrawLine(blackPen, 0, 0, picWidth, 0)
        g1.DrawLine(blackPen, 0, 0, 180, 0)
        'draw column line
        For i = 0 To lenMax - 1
            g.DrawLine(blackPen, dnaDistx * i, 0, dnaDistx * i, picHeight)
        Next
        'display background on picture box
        PictureBox1.Image = bmp
        PictureBox3.Image = bmp2
        PictureBox4.Image = bmp4
        PictureBox5.Image = bmp5

        g.Dispose()
        g1.Dispose()
        g2.Dispose()
        g3.Dispose()
        blackPen.Dispose()
        f.Dispose()
        f2.Dispose()
        fFam.Dispose()
        txtBrush.Dispose()

        'set max value of scrollbar
        If PictureBox2.Width >= PictureBox1.Width Then
            HScrollBar1.Hide()
            HScrollBar1.Maximum = 0
        Else
            HScrollBar1.Maximum = PictureBox1.Width - PictureBox2.Width
        End If

        If PictureBox2.Height >= PictureBox1.Height Then
            VScrollBar1.Hide()
            VScrollBar1.Maximum = 0
        Else
            VScrollBar1.Maximum = PictureBox1.Height - PictureBox2.Height
        End If

    End Sub

    Private Sub button_Click(sender As Object, e As EventArgs) Handles Button.Click
        ' All three windows are created on each click, but only the one matching d is shown; a d
        ' outside 0 to 2 shows none.
        Dim f6 As New Window6
        Dim f7 As New Window7
        Dim f9 As New Window9
        If d = 0 Then

            f6.Show()

        ElseIf d = 1 Then


            f7.Show()


        ElseIf d = 2 Then

            f9.Show()


        End If


    End Sub

    Private Sub HScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBar1.Scroll
        ' The grid and the ruler shift left by the scroll value from x = 180, the width of the
        ' name header drawn in the corner, so ruler columns stay above grid columns.
        PictureBox1.Left = 0 - HScrollBar1.Value + 180
        PictureBox5.Left = 0 - HScrollBar1.Value + 180

    End Sub

    Private Sub VScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollBar1.Scroll
        ' The grid and the name column move up together from a top of 77, so names stay level with
        ' their rows; the ruler does not move vertically.
        PictureBox1.Top = 0 - VScrollBar1.Value + 37 + 40
        PictureBox3.Top = 0 - VScrollBar1.Value + 37 + 40

    End Sub
End Class
