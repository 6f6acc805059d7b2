Partial Class FeeList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents ComClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NUDSID As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtApril As System.Windows.Forms.TextBox
    Friend WithEvents txtMay As System.Windows.Forms.TextBox
    Friend WithEvents txtJune As System.Windows.Forms.TextBox
    Friend WithEvents txtJuly As System.Windows.Forms.TextBox
    Friend WithEvents txtAugust As System.Windows.Forms.TextBox
    Friend WithEvents txtSeptember As System.Windows.Forms.TextBox
    Friend WithEvents txtMarch As System.Windows.Forms.TextBox
    Friend WithEvents txtFebruary As System.Windows.Forms.TextBox
    Friend WithEvents txtJanuary As System.Windows.Forms.TextBox
    Friend WithEvents txtDecember As System.Windows.Forms.TextBox
    Friend WithEvents txtNovember As System.Windows.Forms.TextBox
    Friend WithEvents txtOctober As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtMarch = New System.Windows.Forms.TextBox
        Me.txtFebruary = New System.Windows.Forms.TextBox
        Me.txtJanuary = New System.Windows.Forms.TextBox
        Me.txtDecember = New System.Windows.Forms.TextBox
        Me.txtNovember = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtOctober = New System.Windows.Forms.TextBox
        Me.txtSeptember = New System.Windows.Forms.TextBox
        Me.txtAugust = New System.Windows.Forms.TextBox
        Me.txtJuly = New System.Windows.Forms.TextBox
        Me.txtJune = New System.Windows.Forms.TextBox
        Me.txtMay = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtApril = New System.Windows.Forms.TextBox
        Me.NUDSID = New System.Windows.Forms.NumericUpDown
        Me.txtName = New System.Windows.Forms.TextBox
        Me.ComClass = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUDSID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Student ID:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Name:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Class:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMarch)
        Me.GroupBox1.Controls.Add(Me.txtFebruary)
        Me.GroupBox1.Controls.Add(Me.txtJanuary)
        Me.GroupBox1.Controls.Add(Me.txtDecember)
        Me.GroupBox1.Controls.Add(Me.txtNovember)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.txtOctober)
        Me.GroupBox1.Controls.Add(Me.txtSeptember)
        Me.GroupBox1.Controls.Add(Me.txtAugust)
        Me.GroupBox1.Controls.Add(Me.txtJuly)
        Me.GroupBox1.Controls.Add(Me.txtJune)
        Me.GroupBox1.Controls.Add(Me.txtMay)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtApril)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 96)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(304, 184)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fee Details"
        '
        'txtMarch
        '
        Me.txtMarch.Location = New System.Drawing.Point(232, 144)
        Me.txtMarch.Name = "txtMarch"
        Me.txtMarch.Size = New System.Drawing.Size(48, 20)
        Me.txtMarch.TabIndex = 11
        Me.txtMarch.Text = ""
        '
        'txtFebruary
        '
        Me.txtFebruary.Location = New System.Drawing.Point(232, 120)
        Me.txtFebruary.Name = "txtFebruary"
        Me.txtFebruary.Size = New System.Drawing.Size(48, 20)
        Me.txtFebruary.TabIndex = 10
        Me.txtFebruary.Text = ""
        '
        'txtJanuary
        '
        Me.txtJanuary.Location = New System.Drawing.Point(232, 96)
        Me.txtJanuary.Name = "txtJanuary"
        Me.txtJanuary.Size = New System.Drawing.Size(48, 20)
        Me.txtJanuary.TabIndex = 9
        Me.txtJanuary.Text = ""
        '
        'txtDecember
        '
        Me.txtDecember.Location = New System.Drawing.Point(232, 72)
        Me.txtDecember.Name = "txtDecember"
        Me.txtDecember.Size = New System.Drawing.Size(48, 20)
        Me.txtDecember.TabIndex = 8
        Me.txtDecember.Text = ""
        '
        'txtNovember
        '
        Me.txtNovember.Location = New System.Drawing.Point(232, 48)
        Me.txtNovember.Name = "txtNovember"
        Me.txtNovember.Size = New System.Drawing.Size(48, 20)
        Me.txtNovember.TabIndex = 7
        Me.txtNovember.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(168, 144)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 16)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "March:"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(168, 120)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 16)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "February:"
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(168, 96)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 16)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "January:"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(168, 72)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 16)
        Me.Label17.TabIndex = 26
        Me.Label17.Text = "December:"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(168, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 16)
        Me.Label18.TabIndex = 25
        Me.Label18.Text = "November:"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(168, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 16)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "October:"
        '
        'txtOctober
        '
        Me.txtOctober.Location = New System.Drawing.Point(232, 24)
        Me.txtOctober.Name = "txtOctober"
        Me.txtOctober.Size = New System.Drawing.Size(48, 20)
        Me.txtOctober.TabIndex = 6
        Me.txtOctober.Text = ""
        '
        'txtSeptember
        '
        Me.txtSeptember.Location = New System.Drawing.Point(80, 144)
        Me.txtSeptember.Name = "txtSeptember"
        Me.txtSeptember.Size = New System.Drawing.Size(48, 20)
        Me.txtSeptember.TabIndex = 5
        Me.txtSeptember.Text = ""
        '
        'txtAugust
        '
        Me.txtAugust.Location = New System.Drawing.Point(80, 120)
        Me.txtAugust.Name = "txtAugust"
        Me.txtAugust.Size = New System.Drawing.Size(48, 20)
        Me.txtAugust.TabIndex = 4
        Me.txtAugust.Text = ""
        '
        'txtJuly
        '
        Me.txtJuly.Location = New System.Drawing.Point(80, 96)
        Me.txtJuly.Name = "txtJuly"
        Me.txtJuly.Size = New System.Drawing.Size(48, 20)
        Me.txtJuly.TabIndex = 3
        Me.txtJuly.Text = ""
        '
        'txtJune
        '
        Me.txtJune.Location = New System.Drawing.Point(80, 72)
        Me.txtJune.Name = "txtJune"
        Me.txtJune.Size = New System.Drawing.Size(48, 20)
        Me.txtJune.TabIndex = 2
        Me.txtJune.Text = ""
        '
        'txtMay
        '
        Me.txtMay.Location = New System.Drawing.Point(80, 48)
        Me.txtMay.Name = "txtMay"
        Me.txtMay.Size = New System.Drawing.Size(48, 20)
        Me.txtMay.TabIndex = 1
        Me.txtMay.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(64, 16)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "September:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "August:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 16)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "July:"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "June:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "May:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "April:"
        '
        'txtApril
        '
        Me.txtApril.Location = New System.Drawing.Point(80, 24)
        Me.txtApril.Name = "txtApril"
        Me.txtApril.Size = New System.Drawing.Size(48, 20)
        Me.txtApril.TabIndex = 0
        Me.txtApril.Text = ""
        '
        'NUDSID
        '
        Me.NUDSID.Location = New System.Drawing.Point(80, 16)
        Me.NUDSID.Name = "NUDSID"
        Me.NUDSID.Size = New System.Drawing.Size(88, 20)
        Me.NUDSID.TabIndex = 0
        Me.NUDSID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NUDSID.UpDownAlign = System.Windows.Forms.LeftRightAlignment.Left
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(80, 40)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(136, 20)
        Me.txtName.TabIndex = 1
        Me.txtName.Text = ""
        '
        'ComClass
        '
        Me.ComClass.Items.AddRange(New Object() {"Nursery", "Prep", "1st", "2nd", "3rd", "4th", "5th", "6th", "7th", "8th", "9th", "10th"})
        Me.ComClass.Location = New System.Drawing.Point(80, 64)
        Me.ComClass.Name = "ComClass"
        Me.ComClass.Size = New System.Drawing.Size(121, 21)
        Me.ComClass.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(64, 288)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(240, 288)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "Close"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(175, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(8, 8)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "*"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Red
        Me.Label11.Location = New System.Drawing.Point(223, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(8, 8)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "*"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(208, 68)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(8, 8)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "*"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(152, 288)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "Print"
        '
        'FeeList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(336, 318)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.ComClass)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.NUDSID)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnPrint)
        Me.MaximizeBox = False
        Me.Name = "FeeList"
        Me.Text = "Fees List"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.NUDSID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
