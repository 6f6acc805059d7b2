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

End Class
