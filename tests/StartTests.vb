''' <summary>
''' Checks that raising Load again replaces a two-level list with the single "Level 1" and shows the
''' owned data window with its help texts.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub LoadLeavesOneLevelAndTheHelpTexts()
        Levels.Add(New LevelData)
        RaiseLoad()

        Assert.Equal(1, Levels.Count)
        Assert.Equal("Level 1", Levels(0).Title)
        Assert.Equal(1, window_Data.cmb_Levels.Items.Count)
        Assert.Equal("Level 1", window_Data.cmb_Levels.Text)
        Assert.True(window_Data.Visible)
        Assert.Same(Main, window_Data.Owner)
        Assert.NotEmpty(window_Data.TextBox1.Text)
        Assert.NotEmpty(window_Data.txt_Changelog.Text)
    End Sub
End Class
