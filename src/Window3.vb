' Lets the user pick a .fa databank from a "database" folder under the current directory, list the
' record names in it, and view either the whole file or a single record. The constructor fills
' ComboBox with file names. Choosing a file fills ComboBox1 with names from its '>' lines. The
' button rereads the chosen file. Both handlers expect each record to be one header line followed
' by one sequence line, with CRLF line endings.
Imports System.IO
Public Class Window3
    Public Sub New()

        InitializeComponent()
        Dim direct As String = Directory.GetCurrentDirectory() + "\" + "database"
        If Not My.Computer.FileSystem.DirectoryExists(direct) Then
            MessageBox.Show("Please copy the .fa files to " + direct)
            Exit Sub
        End If
        If direct.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Exit Sub
        End If
        Dim filePaths As String() = Directory.GetFiles(direct, "*.fa")
        Dim Item As String
        For Each Item In filePaths
            ' Strips the folder and the extension, so "...\database\mito.fa" becomes "mito". The
            ' handlers rebuild the path from this name.
            Dim loc As Integer = Item.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1
            Item = Item.Substring(loc)
            loc = Item.LastIndexOf(".")
            Item = Item.Substring(0, loc)
            ComboBox.Items.Add(Item)
        Next

    End Sub

    Private Sub button_Click(sender As Object, e As EventArgs) Handles Button.Click

        Dim direct As String = Directory.GetCurrentDirectory()

        Dim database_dir As String = direct + "\" + "database"
        If Not My.Computer.FileSystem.DirectoryExists(database_dir) Then
            MessageBox.Show("Please copy the .fa files to " + database_dir)
            Exit Sub
        End If
        If direct.IndexOf(" ") >= 0 Then
            MessageBox.Show("Application-path should not contains blank. Please rename the foldername then try again.")
            Exit Sub
        End If

        Dim selected_file As String
        selected_file = ComboBox.Text
        If selected_file = "" Then
            MessageBox.Show("Please choose a databank.", "Warning")
            Exit Sub
        End If

        Dim dna_string As String
        dna_string = File.ReadAllText(direct + "\" + "database" + "\" + selected_file + ".fa")

        Dim species_name As String = ComboBox1.Text


        If species_name = "" Then
            TextBox.Text = dna_string
        Else

            ' Turns CRLF into "$" so the text can be split into lines. A file using only LF comes
            ' through as one piece.
            dna_string = Replace(dna_string, vbCrLf, "$", , , vbBinaryCompare)
            Dim done As Boolean = False
            For Each s As String In dna_string.Split("$"c)
                ' The piece after the matched header is its sequence line. It is appended, and the
                ' sub exits, so only the first matching record is shown.
                If done = True Then

                    TextBox.Text &= s
                    Exit Sub
                Else
                    ' Spaces become underscores, undoing the underscore-to-space change that was
                    ' made when the name list was built.
                    species_name = Replace(species_name, " ", "_", , , vbBinaryCompare)

                    If s.IndexOf(species_name) >= 0 Then

                        done = True
                        TextBox.Text = s + vbCrLf
                    End If
                End If
            Next

        End If

    End Sub

    Private Sub ComboBox_SelectionChanged(sender As Object, e As EventArgs) Handles ComboBox.SelectedIndexChanged

        ComboBox1.Items.Clear()
        TextBox.Text = ""
        Dim direct As String = Directory.GetCurrentDirectory()
        Dim itm = ComboBox.SelectedItem.ToString()


        Dim dna_string As String
        dna_string = File.ReadAllText(direct + "\" + "database" + "\" + itm + ".fa")

        ' The number of records is the number of '>' characters, found by comparing the text
        ' length before and after removing them.
        Dim number As Integer = Len(dna_string) - Len(Replace(dna_string, ">", ""))

        dna_string = Replace(dna_string, ">", "", , , vbBinaryCompare)

        dna_string = Replace(dna_string, vbCrLf, "$", , , vbBinaryCompare)
        Dim pair_count As Integer = 0
        Dim one_of_two As Boolean = True
        ' Pieces alternate header and sequence. pair_count rises once per sequence line, so 3 '>'
        ' marks stop the loop after 6 pieces.
        For Each s As String In dna_string.Split("$"c)

            If pair_count >= number Then
                Exit Sub
            End If
            If one_of_two = True Then
                ' Keeps the header only up to its first space. A space at index 0 is left in
                ' place.
                Dim loci As Integer = s.IndexOf(" ")
                If loci > 0 Then
                    s = s.Substring(0, loci)
                End If
                Dim species_name As String = Replace(s, "_", " ", , , vbBinaryCompare)
                ComboBox1.Items.Add(species_name)
            Else
                pair_count = pair_count + 1
            End If
            one_of_two = Not one_of_two
        Next
    End Sub

End Class
