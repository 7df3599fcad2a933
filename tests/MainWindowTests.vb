''' <summary>
''' Jobs 1 to 4, 8 and 9 through the main window, as the program starts and joins it.
''' </summary>
Public Class MainWindowTests
    Inherits TestFolder

    <Fact>
    Public Sub Formula_Lands_In_The_Results_List()
        Using frm = Open_Main()
            Enter_Input(frm, "2+3*4")
            Assert.Equal({"2+3*4 = 14"}, frm.lstResults.Items.Cast(Of String))
            ' A formula that evaluates clears the input box for the next one.
            Assert.Equal("", frm.txtInput.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Input_Box_Keeps_The_Keyboard_After_Enter()
        Using frm = Open_Main()
            frm.txtInput.Text = "5*5"
            frm.txtInput.Focus()
            ' Enter as the form handles it: it presses the AcceptButton.
            GetType(Form).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {Keys.Enter})
            ' The result shows that Enter reached cmdCalculate as the AcceptButton.
            Assert.Equal({"5*5 = 25"}, frm.lstResults.Items.Cast(Of String))
            ' The input box must hold the focus again after the button ran, from the
            ' txtInput.Focus call at the start of cmdCalculate_Click.
            Assert.Same(frm.txtInput, frm.ActiveControl)
        End Using
    End Sub

    <Fact>
    Public Sub Function_Lands_Checked_And_Delete_Removes_It()
        Using frm = Open_Main()
            Enter_Input(frm, "y(x)=x^2-1")
            Assert.Equal({"y(x)=x^2-1"}, frm.chkFunctions.CheckedItems.Cast(Of String))
            ' The KeyDown handler removes an item only while SelectedIndex > -1, so the function
            ' is selected first.
            frm.chkFunctions.SelectedIndex = 0
            ' The Delete key pressed in the list, as the control raises it.
            GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.chkFunctions, {New KeyEventArgs(Keys.Delete)})
            Assert.Equal(0, frm.chkFunctions.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Sixth_Function_Is_Refused_With_A_Message()
        Using frm = Open_Main()
            ' Five functions fill the list to its limit of five trace colours.
            For i = 1 To 5
                Enter_Input(frm, "y(x)=x+" & i)
            Next
            ' The sixth input meets Count >= 5, so exactly one modal window, the message, opens
            ' and is closed, and nothing is added.
            Assert.Equal(1, WhileModal(Sub() Enter_Input(frm, "y(x)=x+6"), Sub(message) message.Close()))
            Assert.Equal(5, frm.chkFunctions.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Work_Comes_Back_After_A_Restart()
        ' Not in a Using block: Close raises FormClosing, which writes the work, and the second
        ' window's Load reads it back from the same HomePfad.
        Dim frm = Open_Main()
        Enter_Input(frm, "1+1")
        Enter_Input(frm, "y(x)=2*x")
        frm.Close()
        Using frmAgain = Open_Main()
            Assert.Equal({"1+1 = 2"}, frmAgain.lstResults.Items.Cast(Of String))
            Assert.Equal({"y(x)=2*x"}, frmAgain.chkFunctions.CheckedItems.Cast(Of String))
        End Using
    End Sub

    <Fact>
    Public Sub Checked_Function_Is_Drawn_In_Its_Trace_Colour()
        Using frm = Open_Main()
            Enter_Input(frm, "y(x)=x")
            ' The screen is copied rather than the control's image, since the drawing is not kept
            ' in the control; the window must be visible to be copied.
            Dim Shot As New Bitmap(frm.picGraphic.Width, frm.picGraphic.Height)
            Graphics.FromImage(Shot).CopyFromScreen(frm.picGraphic.PointToScreen(Point.Empty), Point.Empty, Shot.Size)
            ' The line y = x crosses this column of the graph, right of the y-axis.
            Assert.Contains(Enumerable.Range(0, Shot.Height), Function(y) Shot.GetPixel(400, y).ToArgb = Color.Red.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub Deutsch_Captions_In_All_Three_Windows()
        ' Written to the file, since frmMain_Load calls ReadIn_StandardSettings, which would
        ' replace a change made only in memory.
        StandardSettings.Language = "Deutsch"
        Write_StandardSettings()
        Using frm = Open_Main(), tools As New frmGraphicTools, opt As New frmOptions
            ' The dialogs are shown, not only created, before their captions are checked.
            tools.Show()
            opt.Show()
            Assert.Equal("&Zeichnen", frm.cmdDraw.Text)
            Assert.Equal("Grafik Werkzeuge", tools.Text)
            Assert.Equal("Optionen", opt.Text)
        End Using
    End Sub

End Class
