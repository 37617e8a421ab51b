Imports System.IO

''' <summary>
''' Drives the submission windows against the copied database and stub muscle. It covers Window1's
''' standard identification, which writes the result\ files and opens Window5, and the NAD5 (Window2
''' to nad) and CYTB (cytbin to cytb) barcoding-site windows with their four outcomes. It also
''' checks refusals that leave result\ empty and how site columns follow gaps in the alignment.
''' CheckOutcomes shares one submit-and-inspect sequence between the two genes and relies on
''' Run.Opened to find each newly opened window.
''' </summary>
Public Class IdentificationTests
    <Fact>
    Sub StandardIdentificationAlignsAndShowsTheAlignment()
        Dim dir As String = Run.Folder()
        Dim w As New PPNID.Window1
        w.Show()
        Assert.Equal({"Meloidogyne"}, w.ComboBox.Items.Cast(Of String)())
        w.ComboBox.SelectedIndex = 0
        ' The genes are sorted before comparing, so only the set is checked, leading spaces
        ' included.
        Assert.Equal({" CYTB", " NAD5"}, w.ComboBox1.Items.Cast(Of String)().OrderBy(Function(s) s))
        w.ComboBox1.SelectedItem = " NAD5"
        w.TextBox.Text = Run.Reference("Meloidogyne NAD5.fa", 4)
        w.Button2.PerformClick()
        Assert.Contains(">your_sequence", File.ReadAllText(Path.Combine(dir, "result", "seqsa.fa")))
        Assert.Contains("your_sequence", File.ReadAllLines(Path.Combine(dir, "result", "name.txt")))
        ' seqp.phy opens with a PHYLIP header: six sequences of 480 columns each.
        Assert.StartsWith("6 480", File.ReadAllText(Path.Combine(dir, "result", "seqp.phy")))
        Assert.NotNull(Run.Opened(Of PPNID.Window5)())
    End Sub

    <Fact>
    Sub CytbSubmitShowsTheBarcodingSites()
        Run.Folder()
        Dim w As New PPNID.cytbin
        w.Show()
        w.TextBox.Text = Run.Reference("Meloidogyne CYTB.fa", 2)
        w.Button2.PerformClick()
        ' cytb's table has one column per barcoding site, headed by its position, and the user's
        ' sequence in its first row.
        Dim table As ListView = Run.Opened(Of PPNID.cytb)().ListView
        Dim headers = table.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text)
        Assert.Equal({"name/position", "24", "97", "210", "326", "481", "625", "646"}, headers)
        Assert.Equal("your sequence", table.Items(0).Text)
    End Sub

    ''' <summary>
    ''' s with the base at the 0-based column changed.
    ''' </summary>
    Shared Function Changed(s As String, column As Integer) As String
        ' Any base other than A becomes A and an A becomes C, so the column always changes:
        ' Changed("ACGT", 0) gives "CCGT".
        Return s.Substring(0, column) & If(s(column) = "A"c, "C", "A") & s.Substring(column + 1)
    End Function

    ''' <summary>
    ''' Submits each sequence through the shown input window and clicks the result button of the
    ''' window it opens, and checks the four outcomes: an error where a barcoding site differs from
    ''' every reference, the window that asks for the other gene where the match is a numbered
    ''' reference, the identical reference, and the reference that matches at the sites only.
    ''' </summary>
    Shared Sub CheckOutcomes(Of T As Form)(text As TextBox, submit As Button, result As Func(Of T, Button),
                                           identical As String, numbered As String, site As Integer, otherGene As Func(Of Form))
        ' Submits, clicks the result button, then hides that window, so the next Opened(Of T)
        ' returns the window opened by the next submit rather than this one.
        Dim outcome = Sub(sequence As String)
                          text.Text = sequence
                          submit.PerformClick()
                          Dim w As T = Run.Opened(Of T)()
                          result(w).PerformClick()
                          w.Hide()
                      End Sub
        ' A changed base at site makes that site differ from every reference; Message joins the
        ' box's title and text, which is why Error appears twice.
        Assert.StartsWith("Error: Error: Unexpected gaps", Run.Message(Sub() outcome(Changed(identical, site))))
        ' The numbered reference has to open the other-gene window, which otherGene looks up.
        outcome(numbered)
        Assert.NotNull(otherGene())
        outcome(identical)
        Assert.Equal("Your sequence is identical to the reference sequence Meloidogyne incognita.", Run.Opened(Of PPNID.Iden)().Label1.Text)
        ' Column 0 lies before every site, so all sites still match while the whole sequence no
        ' longer does.
        outcome(Changed(identical, 0))
        Assert.StartsWith("Your sequence matches the reference sequence Meloidogyne incognita at every", Run.Opened(Of PPNID.Form11)().Label1.Text)
    End Sub

    <Fact>
    Sub Nad5IdentificationOutcomes()
        Run.Folder()
        Dim w As New PPNID.Window2
        w.Show()
        w.TextBox.Text = Run.Reference("Meloidogyne NAD5.fa", 2)
        w.Button2.PerformClick()
        Dim table As ListView = Run.Opened(Of PPNID.nad)().ListView
        Assert.Equal({"name/position", "46", "47", "138", "175", "196", "217", "229", "248", "330", "370", "371", "402", "436"},
                     table.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Text))
        Assert.Equal(6, table.Items.Count)
        ' Hidden, so that the first Run.Opened(Of nad) in CheckOutcomes finds the window opened by
        ' its own submit.
        table.FindForm().Hide()
        ' Column 46, 0-based, is where a changed base has to break a NAD5 site and bring the
        ' error.
        CheckOutcomes(Of PPNID.nad)(w.TextBox, w.Button2, Function(n) n.Button1, Run.Reference("Meloidogyne NAD5.fa", 2),
                                    Run.Reference("Meloidogyne NAD5.fa", 8), 46, Function() Run.Opened(Of PPNID.Form12)())
    End Sub

    <Fact>
    Sub CytbIdentificationOutcomes()
        Run.Folder()
        Dim w As New PPNID.cytbin
        w.Show()
        ' Column 96 plays the same part for CYTB.
        CheckOutcomes(Of PPNID.cytb)(w.TextBox, w.Button2, Function(c) c.Button1, Run.Reference("Meloidogyne CYTB.fa", 2),
                                     Run.Reference("Meloidogyne CYTB.fa", 8), 96, Function() Run.Opened(Of PPNID.Idc)())
    End Sub

    <Fact>
    Sub RefusedSubmissionsWriteNothing()
        Dim dir As String = Run.Folder()
        Dim w As New PPNID.Window1
        w.Show()
        w.TextBox.Text = "acgtacgt"
        Assert.Equal("Warning: Please choose a databank.", Run.Message(Sub() w.Button2.PerformClick()))
        w.ComboBox.SelectedIndex = 0
        w.ComboBox1.SelectedItem = " NAD5"
        ' A gap sign in the pasted text is refused before anything is written.
        w.TextBox.Text = "ACGT-ACGT"
        Assert.Equal("Warning: Ilegal input", Run.Message(Sub() w.Button2.PerformClick()))
        ' Each step removes one more file; with both files gone, the muscle.exe message is the one
        ' the click reports.
        File.Delete(Path.Combine(dir, "database", "Meloidogyne NAD5.fa"))
        Assert.Contains(": Meloidogyne NAD5.fa not found.", Run.Message(Sub() w.Button2.PerformClick()))
        File.Delete(Path.Combine(dir, "muscle.exe"))
        Assert.Contains(": muscle.exe not found.", Run.Message(Sub() w.Button2.PerformClick()))
        ' None of the four refused submissions left a file in result\.
        Assert.Empty(Directory.GetFiles(Path.Combine(dir, "result")))
    End Sub

    <Fact>
    Sub BarcodingSitesFollowGapsAndFixedOffsets()
        Run.Folder()
        Dim query As String = Run.Reference("Meloidogyne CYTB.fa", 2)
        ' A gap at column 10 moves every later base, and so every site, one column to the right.
        Dim gapped As String = query.Substring(0, 10) & "-" & query.Substring(10, query.Length - 11)
        ' nad and cytb read result\seqsa.fa on construction, since d and same are checked right
        ' after New; nad gets the first 480 columns and cytb the whole rows.
        Run.Alignment("your_sequence " & query.Substring(0, 480), "Meloidogyne_gapped " & gapped.Substring(0, 480))
        Dim n As New PPNID.nad
        Assert.Equal(3, n.d)
        ' same holds the matched reference's name with its underscore turned into a space.
        Assert.Equal("Meloidogyne gapped", n.same)
        Run.Alignment("your_sequence " & query, "Meloidogyne_gapped " & gapped)
        Assert.Equal(3, New PPNID.cytb().d)
        ' KU372243 and KU372248 take 31 and 134 columns off their sites, so that many gaps after
        ' the last site leave their sites where they are.
        For Each name As String In {"KU372243", "KU372248"}
            ' The reference's gaps sit after column 660, past the last site at 646, and the user's
            ' row gets as many at its end, so both rows stay equally long.
            Dim gaps As New String("-"c, If(name = "KU372243", 31, 134))
            Run.Alignment("your_sequence " & query & gaps, name & "_Meloidogyne " & query.Substring(0, 660) & gaps & query.Substring(660))
            Dim c As New PPNID.cytb
            Assert.Equal(3, c.d)
            Assert.Equal(name & " Meloidogyne", c.same)
        Next
    End Sub
End Class
