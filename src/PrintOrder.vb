Public Class PrintOrder

    ''' <summary>
    ''' Controls stay Nothing until InitializeComponent below has run.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Sc As New SqlClient.SqlConnection(Configuration.ConfigurationManager.ConnectionStrings("Superior").ConnectionString)
    Private pLines As New List(Of String())
    Private pLine As Integer

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' The chosen month names the column whose fee is printed; the class goes in as a parameter.
        Dim Cc As New SqlClient.SqlCommand("Select SID, SName, " & Convert.ToString(Me.ComMonth.SelectedItem) & _
          " From Fee Where SClass = @SClass Order By SID", Sc)
        Cc.Parameters.AddWithValue("@SClass", Convert.ToString(Me.ComClass.SelectedItem))
        Try
            Sc.Open()
            Dim drFee As SqlClient.SqlDataReader = Cc.ExecuteReader
            pLines.Clear()
            While drFee.Read()
                pLines.Add(New String() {drFee.Item("SID"), drFee.Item("SName"), drFee.Item(2)})
            End While
            drFee.Close()
            pLine = 0
            Me.PrintDocument1.Print()
        Catch ex As Exception
            MsgBox("Error! " & ex.Message, MsgBoxStyle.Critical, "Error!")
        Finally
            Sc.Close()
        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Drawn in points, which Mono prints true to size; the margins come in hundredths of an inch.
        e.Graphics.PageUnit = Drawing.GraphicsUnit.Point
        Dim x As Single = e.MarginBounds.Left * 0.72F
        Dim y As Single = e.MarginBounds.Top * 0.72F
        Dim h As Single = Me.Font.GetHeight(e.Graphics)
        e.Graphics.DrawString("Fees of class " & Me.ComClass.SelectedItem & " for " & Me.ComMonth.SelectedItem, Me.Font, Drawing.Brushes.Black, x, y)
        y += h * 2
        ' Lines that don't fit on this page go on the next one.
        While pLine < pLines.Count AndAlso y + h <= e.MarginBounds.Bottom * 0.72F
            e.Graphics.DrawString(pLines(pLine)(0), Me.Font, Drawing.Brushes.Black, x, y)
            e.Graphics.DrawString(pLines(pLine)(1), Me.Font, Drawing.Brushes.Black, x + 45, y)
            e.Graphics.DrawString(pLines(pLine)(2), Me.Font, Drawing.Brushes.Black, x + 215, y)
            y += h
            pLine += 1
        End While
        e.HasMorePages = pLine < pLines.Count
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
