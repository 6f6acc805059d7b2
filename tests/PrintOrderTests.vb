' Print Order's jobs; Print needs the printer's stand-in (CUPS with cups-pdf) that the README sets up.
Public Class PrintOrderTests

    Private Shared Function Order(ByVal fees As Form) As Form
        FeeListTests.Find(Of Button)(fees, "btnPrint").PerformClick()
        ' Last takes the most recently opened PrintOrder, the one this click just showed.
        Return Application.OpenForms.Cast(Of Form).Last(Function(f) TypeOf f Is PrintOrder)
    End Function

    <Fact>
    Public Sub PrintPrintsTheFeesOfTheClassForTheMonthOnAsManyPagesAsItTakes()
        Dim fees As Form = FeeListTests.Opened()
        For id As Integer = 20 To 99
            ' Eighty pupils, ids 20 to 99, all in the 9th, each with a fee equal to its id, so
            ' Pupil57's May fee reads "57M"; that many rows need two pages.
            FeeListTests.Fill(fees, id, "Pupil" & id, "9th", id.ToString())
            FeeListTests.Find(Of Button)(fees, "btnSave").PerformClick()
        Next
        ' A pupil of another class that must not appear in the 9th's list.
        FeeListTests.Fill(fees, 100, "Outsider", "10th", "7")
        FeeListTests.Find(Of Button)(fees, "btnSave").PerformClick()
        Dim dialog As Form = Order(fees)
        Dim print As Button = FeeListTests.Find(Of Button)(dialog, "btnPrint")
        FeeListTests.Find(Of ComboBox)(dialog, "ComClass").SelectedItem = "9th"
        ' With a class chosen but no month, printing is refused with a single "Error!" box.
        print.PerformClick()
        Assert.Equal({"Error!"}, FeeListTests.Boxes)
        FeeListTests.Boxes.Clear()

        FeeListTests.Find(Of ComboBox)(dialog, "ComMonth").SelectedItem = "May"
        ' One second earlier, so a PDF stamped within the same second as the click still counts as
        ' new.
        Dim started As Date = Date.Now.AddSeconds(-1)
        print.PerformClick()
        Assert.Empty(FeeListTests.Boxes)
        Dim folder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim printed As String = ""
        ' Polls every half second, up to 120 times (about a minute), for a PDF written after the
        ' click, and keeps polling until its text holds Pupil99, the last pupil, since a file
        ' still being written may lack it.
        For wait As Integer = 1 To 120
            Threading.Thread.Sleep(500)
            Dim made As IO.FileInfo = New IO.DirectoryInfo(folder).GetFiles("*.pdf").Where(Function(f) f.LastWriteTime >= started).FirstOrDefault()
            If made IsNot Nothing Then
                ' pdftotext with -layout keeps each row's columns on one line and writes the text
                ' to standard output ("-").
                Dim reader As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & made.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                printed = reader.StandardOutput.ReadToEnd()
                If printed.Contains("Pupil99") Then Exit For
            End If
        Next
        ' Two pages, each with its heading, and every student of the 9th with the fee for May.
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(printed, "Fees of class 9th for May").Count)
        ' The back-reference \1 forces id, name and fee to share one number, e.g. "57  Pupil57
        ' 57M"; 80 matches means every id from 20 to 99 was printed.
        Assert.Equal(80, Text.RegularExpressions.Regex.Matches(printed, "(\d+) +Pupil\1 +\1M").Count)
        Assert.DoesNotContain("Outsider", printed)
        dialog.Dispose()
        fees.Close()
    End Sub

    <Fact>
    Public Sub ExitClosesTheDialog()
        Dim fees As Form = FeeListTests.Opened()
        Dim dialog As Form = Order(fees)
        ' The Exit button must dispose the dialog, not just hide it.
        FeeListTests.Find(Of Button)(dialog, "btnExit").PerformClick()
        Assert.True(dialog.IsDisposed)
        fees.Close()
    End Sub

End Class
