' Keeps a per-SID list of twelve monthly fee entries, April through March, plus a name and class,
' in the Fee table. Load opens one connection that stays open while the form lives, and the single
' shared command runs every lookup and save on it. Changing the SID spinner reads that row into
' the fields and sets pFound. Save then updates the row if pFound is True and inserts one
' otherwise, and afterwards resets the form. Load must succeed before any lookup or save can run.
Option Strict Off
Option Explicit On 
Public Class FeeList

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Only a successful read in NUDSID_ValueChanged sets this True, and initValues clears it, so
    ''' it tells btnSave_Click whether the row already exists.
    ''' </summary>
    Private pFound As Boolean
    ''' <summary>
    ''' Opened in FeeList_Load and closed in FeeList_Closing.
    ''' </summary>
    Private Sc As New SqlClient.SqlConnection
    ''' <summary>
    ''' The lookup and both save statements reuse this command, so its text and parameters carry
    ''' over from the last call.
    ''' </summary>
    Private Cc As New SqlClient.SqlCommand

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub FeeList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Sc.ConnectionString = Configuration.ConfigurationManager.ConnectionStrings("Superior").ConnectionString
        Try
            Sc.Open()
            Cc.Connection = Sc
        Catch ex As Exception
            MsgBox("Error! " & ex.Message, MsgBoxStyle.Critical, "Error!")
        End Try
    End Sub
    ''' <summary>
    ''' pResetSID True also resets the SID to 0, which starts a new lookup.
    ''' </summary>
    Public Sub initValues(ByVal pResetSID As Boolean)
        If pResetSID Then
            ' NumericUpDown raises ValueChanged only when the value actually changes, so this runs
            ' a lookup for SID 0 unless the value is already 0.
            Me.NUDSID.Value = 0
            Me.NUDSID.Focus()
        End If
        Me.txtName.Text = ""
        ' An index of -1 leaves the class box with nothing selected.
        Me.ComClass.SelectedIndex = -1
        Me.txtApril.Text = ""
        Me.txtMay.Text = ""
        Me.txtJune.Text = ""
        Me.txtJuly.Text = ""
        Me.txtAugust.Text = ""
        Me.txtSeptember.Text = ""
        Me.txtOctober.Text = ""
        Me.txtNovember.Text = ""
        Me.txtDecember.Text = ""
        Me.txtJanuary.Text = ""
        Me.txtFebruary.Text = ""
        Me.txtMarch.Text = ""
        ' After a reset, the next save inserts unless a lookup finds a row first.
        pFound = False
    End Sub

    Private Sub FeeList_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            Cc.Connection.Close()
            Sc.Close()
        Catch ex As Exception
            MsgBox("Error!" & ex.Message, MsgBoxStyle.Critical, "Error!")
        End Try
        Cc = Nothing
        Sc = Nothing
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' AddWithValue appends to the collection, so without this clear a second save would add
        ' every name a second time.
        Cc.Parameters.Clear()
        ' pFound is True only when the current SID loaded an existing row, so a save updates that
        ' row; otherwise it inserts a new one.
        If pFound Then
            Cc.CommandText = ("Update Fee Set SName=@SName, SClass =@SClass, " & _
              " April =@April, May =@May, June =@June, " & _
              "July =@July, August =@August, September =@September, " & _
              "October =@October, November =@November, " & _
              "December =@December, January =@January, " & _
              "February =@February, March =@March" & _
              " Where SID = @SID")
        Else
            ' With no column list, the fifteen values must match the Fee columns in table order:
            ' SID, SName, SClass, then April to March.
            Cc.CommandText = ("Insert Into Fee Values (@SID,@SName," & _
              "@SClass,@April,@May,@June," & _
              "@July,@August,@September,@October," & _
              "@November,@December,@January," & _
              "@February,@March)")
        End If
        ' Both statements use the same fifteen parameter names, so one set of values serves either
        ' branch.
        Cc.Parameters.AddWithValue("@SID", Me.NUDSID.Value)
        Cc.Parameters.AddWithValue("@SName", Me.txtName.Text)
        ' If no class is selected, SelectedItem is Nothing and Convert.ToString gives an empty
        ' string.
        Cc.Parameters.AddWithValue("@SClass", Convert.ToString(Me.ComClass.SelectedItem))
        Cc.Parameters.AddWithValue("@April", Me.txtApril.Text)
        Cc.Parameters.AddWithValue("@May", Me.txtMay.Text)
        Cc.Parameters.AddWithValue("@June", Me.txtJune.Text)
        Cc.Parameters.AddWithValue("@July", Me.txtJuly.Text)
        Cc.Parameters.AddWithValue("@August", Me.txtAugust.Text)
        Cc.Parameters.AddWithValue("@September", Me.txtSeptember.Text)
        Cc.Parameters.AddWithValue("@October", Me.txtOctober.Text)
        Cc.Parameters.AddWithValue("@November", Me.txtNovember.Text)
        Cc.Parameters.AddWithValue("@December", Me.txtDecember.Text)
        Cc.Parameters.AddWithValue("@January", Me.txtJanuary.Text)
        Cc.Parameters.AddWithValue("@February", Me.txtFebruary.Text)
        Cc.Parameters.AddWithValue("@March", Me.txtMarch.Text)
        Cc.CommandType = CommandType.Text
        Try
            Cc.ExecuteNonQuery()
            ' Only a successful save clears the form and sets SID to 0. On an error, the entries
            ' stay for another try.
            Me.initValues(True)
        Catch ex As Exception
            MsgBox("Error!" & ex.Message, MsgBoxStyle.Critical, "Error!")
        End Try
    End Sub

    Private Sub NUDSID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NUDSID.ValueChanged
        ' The SID is written straight into the query text. Only the first row the reader returns
        ' is used.
        Cc.CommandText = "Select * From Fee where SID = " & Me.NUDSID.Value
        Cc.CommandType = CommandType.Text
        Dim drFee As SqlClient.SqlDataReader = Nothing
        Try
            drFee = Cc.ExecuteReader

            If drFee.Read() Then
                Me.txtName.Text = drFee.Item("SName")
                ' IndexOf returns -1 when the stored class is not among the items, which leaves
                ' the box unselected.
                Me.ComClass.SelectedIndex = Me.ComClass.Items.IndexOf(drFee.Item("SClass"))
                Me.txtApril.Text = drFee.Item("April")
                Me.txtMay.Text = drFee.Item("May")
                Me.txtJune.Text = drFee.Item("June")
                Me.txtJuly.Text = drFee.Item("July")
                Me.txtAugust.Text = drFee.Item("August")
                Me.txtSeptember.Text = drFee.Item("September")
                Me.txtOctober.Text = drFee.Item("October")
                Me.txtNovember.Text = drFee.Item("November")
                Me.txtDecember.Text = drFee.Item("December")
                Me.txtJanuary.Text = drFee.Item("January")
                Me.txtFebruary.Text = drFee.Item("February")
                Me.txtMarch.Text = drFee.Item("March")
                pFound = True
            Else
                ' The fields are cleared but the SID is kept, so a save right after this inserts a
                ' row under the SID the user entered.
                Me.initValues(False)
            End If
        Catch ex As Exception
            MsgBox("Error!" & ex.Message, MsgBoxStyle.Critical, "Error!")
        Finally
            ' The reader is closed even after an error, because the shared connection must be free
            ' of an open reader before the next command can run on it.
            If Not drFee Is Nothing Then
                drFee.Close()
            End If
            drFee = Nothing
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Each click opens a new, non-modal PrintOrder window.
        Dim PO As New PrintOrder
        PO.Show()
    End Sub
End Class
