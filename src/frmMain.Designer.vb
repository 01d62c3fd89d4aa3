<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pn_Dungeon = New CrawlNotes.CrawlCanvas
        Me.SuspendLayout()
        '
        'pn_Dungeon
        '
        Me.pn_Dungeon.AutoScroll = True
        Me.pn_Dungeon.BackColor = System.Drawing.Color.DimGray
        Me.pn_Dungeon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pn_Dungeon.Location = New System.Drawing.Point(0, 0)
        Me.pn_Dungeon.Name = "pn_Dungeon"
        Me.pn_Dungeon.Size = New System.Drawing.Size(640, 480)
        Me.pn_Dungeon.TabIndex = 0
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.pn_Dungeon)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CrawlNotes"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pn_Dungeon As CrawlNotes.CrawlCanvas

End Class
