<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' FeeList's jobs, run against the SQL Server stand-in as the README starts it.
Public Class FeeListTests

    ' Message boxes' captions, as the closer closes them: no test waits on a box.
    Public Shared Boxes As New List(Of String)
    ''' <summary>
    ''' ThreadStatic gives each test thread its own timer, made once by Opened; a Windows Forms
    ''' timer ticks through the message loop of the thread that made it, and a modal message box
    ''' pumps that loop, so the tick closes the box and lets the click that raised it return.
    ''' </summary>
    <ThreadStatic> Private Shared Closer As Timer

    Private Shared Sub CloseBoxes(ByVal sender As Object, ByVal e As EventArgs)
        ' ToList copies OpenForms first, because closing a form removes it from that collection
        ' while it would still be enumerated.
        For Each box As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' The form behind a message box is recognised by its class name; its Text is the box's
            ' caption, such as "Error!", which the tests compare.
            If box.GetType().Name = "MessageBoxForm" Then
                Boxes.Add(box.Text)
                box.Close()
            End If
        Next
    End Sub

    Public Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Find searches nested containers; a missing name throws at index 0 and a control of
        ' another type fails the cast, so a renamed control fails the test at once.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Shared Function Opened() As Form
        If Closer Is Nothing Then
            Closer = New Timer With {.Interval = 200}
            AddHandler Closer.Tick, AddressOf CloseBoxes
            Closer.Start()
        End If
        ' Tests never run in parallel (assembly attribute), so the shared list is not raced;
        ' clearing it here leaves each test only the captions from its own windows.
        Boxes.Clear()
        Dim fees As New FeeList
        fees.Show()
        ' If FeeList raised a box while loading, the timer would have closed it and recorded its
        ' caption before Show returned, so this fails.
        Assert.Empty(Boxes)
        Return fees
    End Function

    Public Shared Sub Fill(ByVal fees As Form, ByVal id As Integer, ByVal name As String, ByVal klass As String, ByVal fee As String)
        ' The id goes first: the look-up test shows that changing NUDSID to an id with no row
        ' clears the other fields, so setting it last would wipe what Fill wrote.
        Find(Of NumericUpDown)(fees, "NUDSID").Value = id
        Find(Of TextBox)(fees, "txtName").Text = name
        Find(Of ComboBox)(fees, "ComClass").SelectedItem = klass
        For Each month As String In {"April", "May", "June", "July", "August", "September", "October", "November", "December", "January", "February", "March"}
            ' Each month gets the fee plus its first letter, e.g. fee "100" gives "100A" in April
            ' and "100M" in March; June, July and January all get "100J".
            Find(Of TextBox)(fees, "txt" & month).Text = fee & month.Substring(0, 1)
        Next
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowWithNoErrorBox()
        Dim fees As Form = Opened()
        Assert.True(fees.Visible)
        Assert.Equal("Fees List", fees.Text)
        fees.Close()
    End Sub

    <Fact>
    Public Sub SaveInsertsThenUpdatesAndLookUpShowsIt()
        Dim fees As Form = Opened()
        Dim id As NumericUpDown = Find(Of NumericUpDown)(fees, "NUDSID")
        Fill(fees, 11, "Asha", "3rd", "100")
        Find(Of Button)(fees, "btnSave").PerformClick()
        Assert.Empty(Boxes)
        ' A successful save resets the id to 0 and empties the fields.
        Assert.Equal(0D, id.Value)
        Assert.Equal("", Find(Of TextBox)(fees, "txtName").Text)

        ' Setting the id back to 11 runs the look-up that refills the fields from the saved row.
        id.Value = 11
        Assert.Equal("Asha", Find(Of TextBox)(fees, "txtName").Text)
        Assert.Equal("3rd", Find(Of ComboBox)(fees, "ComClass").SelectedItem)
        Assert.Equal("100A", Find(Of TextBox)(fees, "txtApril").Text)
        Assert.Equal("100M", Find(Of TextBox)(fees, "txtMarch").Text)
        Find(Of TextBox)(fees, "txtName").Text = "Asha Rani"
        Find(Of TextBox)(fees, "txtMay").Text = "250"
        ' Saving 11 again must update: a second insert of the same id is refused and shows
        ' "Error!", as the duplicate test proves, so an empty Boxes shows an update.
        Find(Of Button)(fees, "btnSave").PerformClick()
        Assert.Empty(Boxes)

        id.Value = 11
        Assert.Equal("Asha Rani", Find(Of TextBox)(fees, "txtName").Text)
        Assert.Equal("250", Find(Of TextBox)(fees, "txtMay").Text)
        ' June still reads "100J" from the first save, so the update rewrote May without touching
        ' the other months.
        Assert.Equal("100J", Find(Of TextBox)(fees, "txtJune").Text)
        fees.Close()
    End Sub

    <Fact>
    Public Sub LookUpOfAnIdWithoutRowClearsTheFieldsAndKeepsTheId()
        Dim fees As Form = Opened()
        Fill(fees, 12, "Bilal", "5th", "50")
        Find(Of Button)(fees, "btnSave").PerformClick()
        Find(Of NumericUpDown)(fees, "NUDSID").Value = 12
        Find(Of NumericUpDown)(fees, "NUDSID").Value = 13
        Assert.Equal(13D, Find(Of NumericUpDown)(fees, "NUDSID").Value)
        Assert.Equal("", Find(Of TextBox)(fees, "txtName").Text)
        Assert.Null(Find(Of ComboBox)(fees, "ComClass").SelectedItem)
        Assert.Equal("", Find(Of TextBox)(fees, "txtApril").Text)
        fees.Close()
    End Sub

    <Fact>
    Public Sub SaveThatTheDatabaseRefusesShowsTheErrorBoxAndKeepsTheForm()
        ' Both windows find no row for 14, so both insert it: the second insert is refused.
        Dim first As Form = Opened()
        ' Opening the second window clears Boxes again, which loses nothing because the first
        ' window raised no box.
        Dim second As Form = Opened()
        Fill(first, 14, "Chand", "1st", "10")
        Fill(second, 14, "Dev", "2nd", "20")
        Find(Of Button)(first, "btnSave").PerformClick()
        Assert.Empty(Boxes)
        Find(Of Button)(second, "btnSave").PerformClick()
        Assert.Equal({"Error!"}, Boxes)
        ' After the refused save the second form keeps its id and name instead of resetting as it
        ' does after a successful save.
        Assert.Equal(14D, Find(Of NumericUpDown)(second, "NUDSID").Value)
        Assert.Equal("Dev", Find(Of TextBox)(second, "txtName").Text)
        first.Close()
        second.Close()
    End Sub

    <Fact>
    Public Sub PrintOpensThePrintOrderDialog()
        Dim fees As Form = Opened()
        Find(Of Button)(fees, "btnPrint").PerformClick()
        ' Single throws unless exactly one PrintOrder is open, so a dialog left open by an earlier
        ' test would also fail here.
        Dim order As Form = Application.OpenForms.Cast(Of Form).Single(Function(f) TypeOf f Is PrintOrder)
        Assert.True(order.Visible)
        Assert.Equal("Print Order", order.Text)
        order.Dispose()
        fees.Close()
    End Sub

    <Fact>
    Public Sub CloseEndsTheWindow()
        Dim fees As Form = Opened()
        Find(Of Button)(fees, "btnClose").PerformClick()
        Assert.Empty(Boxes)
        ' A form shown without ShowDialog is disposed when closed, so IsDisposed proves that Close
        ' really closed it.
        Assert.True(fees.IsDisposed)
    End Sub

End Class
