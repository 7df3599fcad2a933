''' <summary>
''' Job 2 at the module level: Check_Formula, Evaluate_Formula; job 3: Check_Function.
''' </summary>
Public Class FormulaTests
    Inherits TestFolder

    Private Shared Function Evaluate(ByVal strFormula As String, ByRef MathErr As Boolean) As Double
        Dim SynErr As Boolean
        Dim Result As Double
        ' The error position is passed as a constant and so dropped; here only SynErr is checked.
        Check_Formula(Chars(strFormula), strFormula.Length, SynErr, 0)
        ' The formula is the assert's message, so a failing case names itself.
        Assert.False(SynErr, strFormula)
        ' A second Chars array, so the evaluation does not depend on what Check_Formula did to the
        ' array it was given.
        Evaluate_Formula(Chars(strFormula), strFormula.Length, Result, MathErr)
        Return Result
    End Function

    ''' <summary>
    ''' The cases cover precedence (2+3*4 = 14) and left grouping of - and / (10-3-2 = 5, 8/2*4 =
    ''' 16). ^ also groups from the left, since 2^3^2 gives 64 = (2^3)^2 and not 512. They also
    ''' cover a minus after an operator, nested brackets and the constants PI and e.
    ''' </summary>
    <Theory>
    <InlineData("2+3*4", 14)>
    <InlineData("10-3-2", 5)>
    <InlineData("8/2*4", 16)>
    <InlineData("2^3^2", 64)>
    <InlineData("2^-3", 0.125)>
    <InlineData("2*(3+(4-1))", 12)>
    <InlineData("-2*-3", 6)>
    <InlineData("-PI", -3.1415926535898)>
    <InlineData("sqrt(16)+e^(0)", 5)>
    Public Sub Formula_Is_Evaluated_By_The_Rules(ByVal strFormula As String, ByVal Expected As Double)
        Dim MathErr As Boolean
        ' Compared to 10 decimal places, so the 13 places given for -PI are enough.
        Assert.Equal(Expected, Evaluate(strFormula, MathErr), 10)
        Assert.False(MathErr)
    End Sub

    <Fact>
    Public Sub Degrees_And_PI_Give_Radians()
        ' MathErr is passed as a constant and is not checked here; "°" turns degrees into radians,
        ' so sin(30°) = sin(π/6) = 0.5.
        Assert.Equal(0.5, Evaluate("sin(30°)", False), 10)
        Assert.Equal(-1, Evaluate("cos(PI)", False), 10)
    End Sub

    ''' <summary>
    ''' Division by zero, the logarithm of zero and the root of a negative number must each set
    ''' MathErr.
    ''' </summary>
    <Theory>
    <InlineData("1/0")>
    <InlineData("ln(0)")>
    <InlineData("sqrt(0-4)")>
    Public Sub Math_Error_Is_Flagged(ByVal strFormula As String)
        Dim MathErr As Boolean
        Evaluate(strFormula, MathErr)
        Assert.True(MathErr)
    End Sub

    ''' <summary>
    ''' Positions are zero-based, and the main window shows ErrPos + 1. An unclosed bracket is
    ''' reported at the string's length, one past the last character, where the closing "" sits:
    ''' "(2" gives 2.
    ''' </summary>
    <Theory>
    <InlineData("2+*3", 1)>
    <InlineData("(2", 2)>
    <InlineData("(2))", 3)>
    <InlineData("2.4.3", 3)>
    <InlineData("2+.", 2)>
    <InlineData("05", 0)>
    <InlineData("--5", 0)>
    <InlineData("2)(3", 1)>
    <InlineData("foo(2)", 0)>
    Public Sub Syntax_Error_Names_Its_Position(ByVal strFormula As String, ByVal Expected As Integer)
        Dim SynErr As Boolean
        ' ErrPos starts at -1, so a check that reports no position fails the position assert.
        Dim ErrPos As Integer = -1
        Check_Formula(Chars(strFormula), strFormula.Length, SynErr, ErrPos)
        Assert.True(SynErr)
        Assert.Equal(Expected, ErrPos)
    End Sub

    ''' <summary>
    ''' -1 means no syntax error and ErrPos left as it was. Positions count from the start of
    ''' "y(x)=", so 5 is the first character after "=", and "y(x)=" alone reports 5, its closing "".
    ''' </summary>
    <Theory>
    <InlineData("y(x)=x^2", -1)>
    <InlineData("y(x)=sin(x°)*-x", -1)>
    <InlineData("y(x)=", 5)>
    <InlineData("y(x)=--x", 5)>
    <InlineData("y(x)=xx", 5)>
    <InlineData("y(x)=(x", 7)>
    <InlineData("y(x)=x+.", 7)>
    Public Sub Function_Is_Checked(ByVal strFunction As String, ByVal Expected As Integer)
        Dim SynErr As Boolean
        Dim ErrPos As Integer = -1
        Check_Function(Chars(strFunction), strFunction.Length, SynErr, ErrPos)
        ' SynErr must be set exactly for the cases that expect a position.
        Assert.Equal(Expected <> -1, SynErr)
        Assert.Equal(Expected, ErrPos)
    End Sub

End Class
