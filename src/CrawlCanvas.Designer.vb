Partial Class CrawlCanvas

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'CrawlCanvas
        '
        Me.ResumeLayout(False)

    End Sub
End Class
