''' <summary>
''' Main window: the input box and results list, the functions list and the graph. It loads the
''' settings and the saved work on start, and saves the work on closing.
''' </summary>
Public Class frmMain

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Create_Ordner()
        ReadIn_StandardSettings()
        ReadIn_Data(chkFunctions, lstResults)
        Take_Settings()
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Redraw()
    End Sub

    ''' <summary>
    ''' Draw_Graphic's drawing is not kept, so the paints that are waiting (the window's first, or
    ''' where a dialog closed) are let through first, so that they do not wipe the graph.
    ''' </summary>
    Private Sub Redraw()
        Application.DoEvents()
        Draw_Graphic(picGraphic, chkFunctions)
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Write_Data(chkFunctions, lstResults)
    End Sub

    ''' <summary>
    ''' Takes the IO colours and the captions of the chosen language from StandardSettings.
    ''' </summary>
    Private Sub Take_Settings()
        Me.Text = MsgTitle
        txtInput.BackColor = StandardSettings.IOBackColor
        txtInput.ForeColor = StandardSettings.IOFontColor
        lstResults.BackColor = StandardSettings.IOBackColor
        lstResults.ForeColor = StandardSettings.IOFontColor
        Select Case StandardSettings.Language
            Case "English"
                cmdDraw.Text = "&Draw"
                cmdGraphicTools.Text = "&Graphic Tools"
                cmdOptions.Text = "&Options"
            Case "Deutsch"
                cmdDraw.Text = "&Zeichnen"
                cmdGraphicTools.Text = "&Grafik Werkzeuge"
                cmdOptions.Text = "&Optionen"
            Case Else
        End Select
    End Sub

    Private Sub Show_Message(ByVal strEnglish As String, ByVal strDeutsch As String)
        Select Case StandardSettings.Language
            Case "English"
                MsgBox(strEnglish, MsgBoxStyle.OkOnly, MsgTitle)
            Case "Deutsch"
                MsgBox(strDeutsch, MsgBoxStyle.OkOnly, MsgTitle)
            Case Else
        End Select
        txtInput.Focus()
    End Sub

    ''' <summary>
    ''' The AcceptButton, so Enter in the input box runs it. Input that begins with "y(x)" is a
    ''' function for the functions list, any other input a formula for the results list.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click
        Dim strInput As String = txtInput.Text
        Dim Formel() As String
        Dim InpCount, ErrPos, i As Integer
        ' Fresh on each call, so SynErr and MathErr start cleared.
        Dim SynErr, MathErr As Boolean
        Dim Result As Double

        ' Under Mono, Enter makes the AcceptButton the active control, so the input box takes
        ' the keyboard back for the next formula.
        txtInput.Focus()
        InpCount = Len(strInput)
        If InpCount = 0 Then Exit Sub
        ' One character per element and a closing "", as Draw_Graphic builds its array.
        ReDim Formel(InpCount)
        For i = 1 To InpCount
            Formel(i - 1) = Mid(strInput, i, 1)
        Next
        Formel(InpCount) = ""

        If strInput.StartsWith("y(x)") Then
            ' Draw_Graphic has five trace colours, one for each function.
            If chkFunctions.Items.Count >= 5 Then
                Show_Message("At most five functions can be defined.", "Es können höchstens fünf Funktionen definiert werden.")
                Exit Sub
            End If
            Check_Function(Formel, InpCount, SynErr, ErrPos)
            If Not SynErr Then
                chkFunctions.Items.Add(strInput, True)
                txtInput.Clear()
                Redraw()
                Exit Sub
            End If
        Else
            Check_Formula(Formel, InpCount, SynErr, ErrPos)
            If Not SynErr Then
                Evaluate_Formula(Formel, InpCount, Result, MathErr)
                If MathErr Or Double.IsNaN(Result) Or Double.IsInfinity(Result) Then
                    Show_Message("Math error!", "Mathematischer Fehler!")
                Else
                    lstResults.Items.Add(strInput & " = " & CStr(Result))
                    txtInput.Clear()
                End If
                Exit Sub
            End If
        End If

        Show_Message("Syntax error at position " & ErrPos + 1 & "!", "Syntaxfehler an Position " & ErrPos + 1 & "!")
        txtInput.SelectionStart = ErrPos
    End Sub

    ''' <summary>
    ''' The Delete key removes the selected function.
    ''' </summary>
    Private Sub chkFunctions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkFunctions.KeyDown
        If e.KeyCode = Keys.Delete And chkFunctions.SelectedIndex > -1 Then
            chkFunctions.Items.RemoveAt(chkFunctions.SelectedIndex)
            Redraw()
        End If
    End Sub

    Private Sub cmdDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDraw.Click
        Redraw()
    End Sub

    ''' <summary>
    ''' Graphic Tools works on the checked functions. The graph is drawn again when it closes, so
    ''' the roots or extrema it computed are marked.
    ''' </summary>
    Private Sub cmdGraphicTools_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphicTools.Click
        Dim frmTools As New frmGraphicTools
        For Each strFunction As String In chkFunctions.CheckedItems
            frmTools.lstFunctions.Items.Add(strFunction)
        Next
        frmTools.ShowDialog(Me)
        Redraw()
    End Sub

    ''' <summary>
    ''' After the Options dialog closes, its settings are taken, drawn and saved.
    ''' </summary>
    Private Sub cmdOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOptions.Click
        Dim frmOpt As New frmOptions
        frmOpt.ShowDialog(Me)
        Take_Settings()
        Redraw()
        Write_StandardSettings()
    End Sub

End Class
