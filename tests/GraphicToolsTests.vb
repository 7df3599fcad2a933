''' <summary>
''' Jobs 5 and 6: roots and extrema, through Graphic Tools as the main window opens it, and the rules
''' of ComputeRoots and Compute_Extremas.
''' </summary>
Public Class GraphicToolsTests
    Inherits TestFolder

    ''' <summary>
    ''' Checks the function in the main window, then chooses it in Graphic Tools and computes.
    ''' </summary>
    Private Shared Sub Compute_In_Graphic_Tools(ByVal strFunction As String, ByVal Extremas As Boolean)
        Using frm = Open_Main()
            Enter_Input(frm, strFunction)
            Dim answered = WhileModal(Sub() frm.cmdGraphicTools.PerformClick(),
                                      Sub(dialog)
                                          Dim tools = DirectCast(dialog, frmGraphicTools)
                                          tools.lstFunctions.SelectedIndex = 0
                                          tools.rdbExtremas.Checked = Extremas
                                          tools.cmdCompute.PerformClick()
                                      End Sub)
            Assert.Equal(1, answered)
        End Using
    End Sub

    <Fact>
    Public Sub Roots_Are_Computed_Through_Graphic_Tools()
        Compute_In_Graphic_Tools("y(x)=x^2-1", False)
        Assert.Equal(2, RootX.Length)
        Assert.InRange(RootX(0), -1.01, -0.99)
        Assert.InRange(RootX(1), 0.99, 1.01)
        Assert.True(Double.IsNaN(ExtremaX(0)))
    End Sub

    <Fact>
    Public Sub Extrema_Are_Computed_Through_Graphic_Tools()
        Compute_In_Graphic_Tools("y(x)=x^3-3*x", True)
        Assert.Equal({"Max", "Min"}, ExtremaTyp)
        Assert.InRange(ExtremaX(0), -1.01, -0.99)
        Assert.InRange(ExtremaY(0), 1.99, 2.01)
        Assert.InRange(ExtremaX(1), 0.99, 1.01)
        Assert.True(Double.IsNaN(RootX(0)))
    End Sub

    <Fact>
    Public Sub Points_After_A_Math_Error_Still_Count()
        ComputeRoots("y(x)=sqrt(x)-1")
        Assert.Contains(RootX, Function(x) x > 0.99 And x < 1.01)
        ' No root where the undefined stretch of x < 0 ends.
        Assert.DoesNotContain(RootY, Function(y) Single.IsNaN(y))
        Compute_Extremas("y(x)=sqrt(x)*(2-x)")
        Assert.Contains(ExtremaX, Function(x) x > 0.6 And x < 0.7)
    End Sub

    <Fact>
    Public Sub No_Roots_Or_Extrema_Are_Marked_At_Start()
        ' Runs the module's initializer again, as a fresh start of the program does.
        GetType(mdlFileInOut).TypeInitializer.Invoke(Nothing, Nothing)
        Assert.True(Double.IsNaN(RootX(0)))
        Assert.True(Double.IsNaN(ExtremaX(0)))
    End Sub

End Class
