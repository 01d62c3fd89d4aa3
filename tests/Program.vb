''' <summary>
''' Starts the program's main window once, as the application framework would, for every test.
''' Core's state is shared, so the tests run one at a time.
''' </summary>
Module Program
    Private mMain As frmMain

    Public ReadOnly Property Main() As frmMain
        Get
            If mMain Is Nothing Then
                mMain = CrawlNotes.My.MyProject.Forms.frmMain
                mMain.Show()
            End If
            Return mMain
        End Get
    End Property

    ''' <summary>
    ''' Raises the main window's Load again, as its first Show did.
    ''' </summary>
    Public Sub RaiseLoad()
        GetType(Form).GetMethod("OnLoad", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, {EventArgs.Empty})
    End Sub
End Module
