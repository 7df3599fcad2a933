''' <summary>
''' Job 9: the settings and the work written and read back under HomePfad.
''' </summary>
Public Class FileInOutTests
    Inherits TestFolder

    ''' <summary>
    ''' The base constructor read the settings from a new, empty folder, so these first asserts see
    ''' the defaults: a red first trace, a minimum x of "-5" and English.
    ''' </summary>
    <Fact>
    Public Sub Settings_Come_Back_And_Defaults_Stand_In_For_A_Missing_File()
        Assert.Equal(Color.Red.ToArgb, StandardSettings.GraphTrace1Color.ToArgb)
        Assert.Equal("-5", StandardSettings.MinimumX)
        Assert.Equal("English", StandardSettings.Language)

        ' The changed values cover a colour, number strings, a flag and the language, so each kind
        ' of setting has to make the round trip through the file.
        StandardSettings.GraphTrace1Color = Color.Navy
        StandardSettings.MinimumX = "-2"
        StandardSettings.MaximumX = "8"
        StandardSettings.UnitY = "0.5"
        StandardSettings.Gridlines = False
        StandardSettings.Language = "Deutsch"
        Write_StandardSettings()
        ' With StandardSettings cleared before reading, every value asserted below can only come
        ' from the file that Write_StandardSettings wrote.
        StandardSettings = Nothing
        ReadIn_StandardSettings()

        Assert.Equal(Color.Navy.ToArgb, StandardSettings.GraphTrace1Color.ToArgb)
        Assert.Equal("-2", StandardSettings.MinimumX)
        Assert.Equal("8", StandardSettings.MaximumX)
        Assert.Equal("0.5", StandardSettings.UnitY)
        Assert.False(StandardSettings.Gridlines)
        Assert.Equal("Deutsch", StandardSettings.Language)
    End Sub

    <Fact>
    Public Sub Results_And_Functions_Come_Back_Checked()
        Dim Functions As New CheckedListBox
        Dim Results As New ListBox
        ' A save of empty lists first: it must leave both files closed for the next save.
        Write_Data(Functions, Results)
        Results.Items.AddRange({"2+3*4 = 14", "1+1 = 2"})
        ' The function is added unchecked, yet it is expected among the checked items after
        ' reading, so the read-back checks each function whatever its state when saved.
        Functions.Items.Add("y(x)=x^2", False)
        Write_Data(Functions, Results)

        Dim FunctionsAgain As New CheckedListBox
        Dim ResultsAgain As New ListBox
        ' Fresh controls, so only what ReadIn_Data takes from the files can fill them.
        ReadIn_Data(FunctionsAgain, ResultsAgain)

        ' The results come back in the order they were saved.
        Assert.Equal({"2+3*4 = 14", "1+1 = 2"}, ResultsAgain.Items.Cast(Of String))
        Assert.Equal({"y(x)=x^2"}, FunctionsAgain.CheckedItems.Cast(Of String))
    End Sub

End Class
