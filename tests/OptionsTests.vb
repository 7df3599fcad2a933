''' <summary>
''' Job 7: the Options dialog, its input filter and its save question, and the main window taking
''' the settings.
''' </summary>
Public Class OptionsTests
    Inherits TestFolder

    <Fact>
    Public Sub Options_Are_Taken_By_The_Main_Window_And_Saved()
        Using frm = Open_Main()
            ' Two modal windows are answered: the Options dialog, then the question that OK
            ' raises, which is answered Yes.
            Dim answered = WhileModal(Sub() frm.cmdOptions.PerformClick(),
                                      Sub(dialog)
                                          Dim opt = DirectCast(dialog, frmOptions)
                                          opt.pnlIOBackColor.BackColor = Color.Yellow
                                          opt.txtMaxX.Text = "10"
                                          ' A unit of 0, as a cleared box leaves it: the graph is drawn without hanging.
                                          opt.txtUnitX.Text = "0"
                                          opt.cmbLanguage.Text = "Deutsch"
                                          opt.cmdOK.PerformClick()
                                      End Sub,
                                      Sub(question) question.DialogResult = DialogResult.Yes)
            Assert.Equal(2, answered)
            ' The yellow IO background reaches lstResults through Take_Settings, which runs after
            ' the dialog closes.
            Assert.Equal(Color.Yellow.ToArgb, frm.lstResults.BackColor.ToArgb)
            ' The Deutsch caption proves that Take_Settings ran after the dialog closed.
            Assert.Equal("&Zeichnen", frm.cmdDraw.Text)
        End Using
        ' MaximumX is changed in memory and then read again, so "10" can only come from the file
        ' saved by Write_StandardSettings after the dialog.
        StandardSettings.MaximumX = "5"
        ReadIn_StandardSettings()
        Assert.Equal("10", StandardSettings.MaximumX)
        Assert.Equal("0", StandardSettings.UnitX)
        Assert.Equal("Deutsch", StandardSettings.Language)
    End Sub

    <Fact>
    Public Sub Dialog_Shows_And_Resets_To_The_Stored_Range()
        ' These values are set only in memory, so the dialog must show what StandardSettings
        ' holds.
        StandardSettings.MinimumX = "-2"
        StandardSettings.MaximumY = "12"
        StandardSettings.UnitX = "0.5"
        Using opt As New frmOptions
            opt.Show()
            Assert.Equal({"-2", "12", "0.5"}, {opt.txtMinX.Text, opt.txtMaxY.Text, opt.txtUnitX.Text})
            opt.txtMinX.Text = "3"
            ' Reset brings the box back to the stored "-2", dropping the "3" typed over it.
            opt.cmdReset.PerformClick()
            Assert.Equal("-2", opt.txtMinX.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Minimum_Above_Maximum_Is_Refused()
        Using opt As New frmOptions
            opt.Show()
            ' A minimum of 6, above the range's maximum.
            opt.txtMinX.Text = "6"
            ' Yes to the save question, then a warning that is closed. Afterwards MinimumX keeps
            ' its default "-5" and the dialog stays open.
            Assert.Equal(2, WhileModal(Sub() opt.cmdOK.PerformClick(),
                                       Sub(question) question.DialogResult = DialogResult.Yes,
                                       Sub(warning) warning.Close()))
            Assert.Equal("-5", StandardSettings.MinimumX)
            Assert.True(opt.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Number_Boxes_Keep_Digits_One_Point_And_A_Leading_Minus()
        Using opt As New frmOptions
            opt.Show()
            ' The filter drops the letter, the second point and a minus that is not in front:
            ' "-1a.5.3-" becomes "-1.53". The unit box takes no minus at all, so "-2" becomes "2".
            opt.txtMinX.Text = "-1a.5.3-"
            opt.txtUnitX.Text = "-2"
            Assert.Equal("-1.53", opt.txtMinX.Text)
            Assert.Equal("2", opt.txtUnitX.Text)
            ' A lone minus left in a box becomes 0 when the box loses the focus, as OK takes it.
            opt.tabOptions.SelectedIndex = 1
            opt.txtMinX.Focus()
            opt.txtMinX.Text = "-"
            ' Moving the focus to OK makes the box lose it, so the lone "-" becomes "0".
            opt.cmdOK.Focus()
            Assert.Equal("0", opt.txtMinX.Text)
        End Using
    End Sub

End Class
