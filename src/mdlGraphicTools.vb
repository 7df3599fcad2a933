Imports System.Math

Module mdlGraphicTools

    ''' <summary>
    ''' Steps from MinimumX by (MaximumX - MinimumX) / 5000 and records a root wherever the sign
    ''' changes between neighbouring points. For example, -5 to 5 gives a step of 0.002. The stored
    ''' x is the left point of the pair, so it is accurate only to one step.
    ''' </summary>
    Public Sub ComputeRoots(ByRef Funct As String)

        Dim tmpFormel() As String
        Dim x1, x0, y1, y0, FuncDiff As Single
        Dim t1, t, z, i As Int32
        Dim boolError As Boolean
        Dim temp As Double
        x0 = CSng(StandardSettings.MinimumX)
        x1 = CSng(StandardSettings.MaximumX)
        FuncDiff = (x1 - x0) / 5000
        z = 0
        Dim tempString As String
        x1 = x0
        ' The first five characters of Funct are skipped, and the rest is the expression.
        tempString = Mid(Funct, 6)
        ' Every lowercase x is replaced in parentheses, so a negative value stays one operand: x^2
        ' at -5 becomes (-5)^2.
        tempString = tempString.Replace("x", "(" & CDec(x1) & ")")
        ' Stores one character per element. The extra last element is set to "", and t1 passes the
        ' character count to Evaluate_Formula.
        For t = 1 To Len(tempString)
            ReDim Preserve tmpFormel(t)
            tmpFormel(t - 1) = Mid(tempString, t, 1)
            t1 = t
        Next t
        tmpFormel(t1) = ""
        ' Replace used up the template, so it is reloaded before the next substitution.
        tempString = Mid(Funct, 6)
        Evaluate_Formula(tmpFormel, t1, temp, boolError)
        If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
            y0 = temp
        Else
            y0 = Single.NaN
        End If
        i = 0


        ' Inside the loop, y1 holds the next x and x0 the next function value, while x1 and y0
        ' keep the current point.
        Do
            y1 = x1 + FuncDiff
            tempString = tempString.Replace("x", "(" & CDec(y1) & ")")
            For t = 1 To Len(tempString)
                ReDim Preserve tmpFormel(t)
                tmpFormel(t - 1) = Mid(tempString, t, 1)
                t1 = t
            Next t
            tmpFormel(t1) = ""
            tempString = Mid(Funct, 6)
            ' Evaluate_Formula only ever sets the flag, so it is cleared before each evaluation.
            boolError = False
            Evaluate_Formula(tmpFormel, t1, temp, boolError)
            If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
                x0 = temp
                ' Zero counts as non-positive on both sides, so a value of exactly zero between
                ' opposite signs yields one root, not two.
                If y0 <= 0 Then
                    If x0 > 0 Then
                        ReDim Preserve RootX(z), RootY(z)
                        RootX(z) = x1
                        RootY(z) = y0
                        z = z + 1
                        x1 = y1
                        y0 = x0
                    Else
                        x1 = y1
                        y0 = x0
                    End If
                Else
                    ' A NaN left value, where an undefined stretch ends, is no sign change, so
                    ' no root is recorded there.
                    If x0 <= 0 And Not Single.IsNaN(y0) Then
                        ReDim Preserve RootX(z), RootY(z)
                        RootX(z) = x1
                        RootY(z) = y0
                        z = z + 1
                        x1 = y1
                        y0 = x0
                    Else
                        x1 = y1
                        y0 = x0
                    End If
                End If
            Else
                x0 = Single.NaN
                x1 = y1
                y0 = x0
            End If
            i = i + 1
        Loop While i < 5000

    End Sub

    ''' <summary>
    ''' Steps across the x range like ComputeRoots and compares each point with its left and right
    ''' neighbours. A maximum needs a rise from the left and no rise to the right, and a minimum
    ''' needs the reverse. The point's own x is stored without refinement.
    ''' </summary>
    Public Sub Compute_Extremas(ByRef Funct As String)

        Dim tmpFormel() As String
        Dim x2, x1, x0, y2, y1, y0, FuncDiff As Single
        Dim i, t1, z, t As Int32
        Dim boolError As Boolean
        Dim temp As Double
        x0 = CSng(StandardSettings.MinimumX)
        x1 = CSng(StandardSettings.MaximumX)
        FuncDiff = (x1 - x0) / 5000
        z = 0
        Dim TempString As String
        x1 = x0
        TempString = Mid(Funct, 6)
        TempString = TempString.Replace("x", "(" & CDec(x1) & ")")
        For t = 1 To Len(TempString)
            ReDim Preserve tmpFormel(t)
            tmpFormel(t - 1) = Mid(TempString, t, 1)
            t1 = t
        Next t
        tmpFormel(t1) = ""
        TempString = Mid(Funct, 6)
        Evaluate_Formula(tmpFormel, t1, temp, boolError)
        If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
            y1 = temp
        Else
            y1 = Single.NaN
        End If
        i = 0
        Do
            ' x1 and y1 are the left point, x0 and y2 the middle point, and x2 and y0 the right
            ' point.
            x0 = x1 + FuncDiff
            TempString = Mid(Funct, 6)
            TempString = TempString.Replace("x", "(" & CDec(x0) & ")")
            For t = 1 To Len(TempString)
                ReDim Preserve tmpFormel(t)
                tmpFormel(t - 1) = Mid(TempString, t, 1)
                t1 = t
            Next
            tmpFormel(t1) = ""
            TempString = Mid(Funct, 6)
            ' Evaluate_Formula only ever sets the flag, so it is cleared before each evaluation.
            boolError = False
            Evaluate_Formula(tmpFormel, t1, temp, boolError)
            If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
                y2 = temp
                ' No extremum is tested while the left value is invalid.
                If Not Double.IsNaN(y1) Then
                    x2 = x0 + FuncDiff
                    TempString = Mid(Funct, 6)
                    TempString = TempString.Replace("x", "(" & CDec(x2) & ")")
                    For t = 1 To Len(TempString)
                        ReDim Preserve tmpFormel(t)
                        tmpFormel(t - 1) = Mid(TempString, t, 1)
                        t1 = t
                    Next t
                    tmpFormel(t1) = ""
                    TempString = Mid(Funct, 6)
                    Evaluate_Formula(tmpFormel, t1, temp, boolError)
                    If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
                        y0 = temp
                        ' The strict test on the left side reports a flat top or bottom once, at
                        ' its first point.
                        If y0 <= y2 And y2 > y1 Then
                            ReDim Preserve ExtremaX(z), ExtremaY(z), ExtremaTyp(z)
                            ExtremaX(z) = x0
                            ExtremaY(z) = y2
                            ExtremaTyp(z) = "Max"
                            z = z + 1
                        ElseIf y0 >= y2 And y2 < y1 Then
                            ReDim Preserve ExtremaX(z), ExtremaY(z), ExtremaTyp(z)
                            ExtremaX(z) = x0
                            ExtremaY(z) = y2
                            ExtremaTyp(z) = "Min"
                            z = z + 1
                        End If
                    End If
                End If
            Else
                y2 = Single.NaN
            End If
            ' The middle point becomes the left point, and the right value is evaluated again on
            ' the next step rather than reused.
            x1 = x0
            y1 = y2
            i = i + 1
        Loop While i < 5000

    End Sub

End Module
