' The tests share the modules' state (HomePfad, StandardSettings, RootX...), so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: HomePfad points at a new folder of the test's own, with the default settings
''' read in, as on a first start.
''' </summary>
Public MustInherit Class TestFolder

    Protected Sub New()
        HomePfad = IO.Path.Combine(IO.Path.GetTempPath(), "SciCaTests", Guid.NewGuid().ToString()) & IO.Path.DirectorySeparatorChar
        Create_Ordner()
        ReadIn_StandardSettings()
    End Sub

    ''' <summary>
    ''' One string a character and a closing "", as the main window hands its input on.
    ''' </summary>
    Protected Shared Function Chars(ByVal strInput As String) As String()
        Return strInput.Select(Function(c) CStr(c)).Concat({""}).ToArray()
    End Function

    ''' <summary>
    ''' Opens the main window as the program does: Load, then Shown.
    ''' </summary>
    Protected Shared Function Open_Main() As frmMain
        Dim frm As New frmMain
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>
    ''' Types the input and presses "=", the button that Enter presses.
    ''' </summary>
    Protected Shared Sub Enter_Input(ByVal frm As frmMain, ByVal strInput As String)
        frm.txtInput.Text = strInput
        frm.cmdCalculate.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs action while a timer gives each modal window that it opens the next answer, in turn,
    ''' as a user would. Returns how many were answered.
    ''' </summary>
    Protected Shared Function WhileModal(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As Integer
        Dim answered As New List(Of Form)
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim dialog = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                 If dialog IsNot Nothing AndAlso Not answered.Contains(dialog) AndAlso answered.Count < answers.Length Then
                                     answered.Add(dialog)
                                     Dim answer = answers(answered.Count - 1)
                                     ' Posted, so that an answer that opens the next window does not hold the timer.
                                     ' An answer that fails closes its window, so the test goes on to fail.
                                     dialog.BeginInvoke(Sub()
                                                            Try
                                                                answer(dialog)
                                                            Catch
                                                                dialog.Close()
                                                            End Try
                                                        End Sub)
                                 End If
                             End Sub
        tmr.Start()
        action()
        tmr.Dispose()
        Return answered.Count
    End Function

End Class
