' Samples a formula at 5001 evenly spaced x positions across the settings' range. It records sign
' changes as roots and local peaks and dips as extrema, storing them in the shared arrays of
' mdlFileInOut. For each sample it drops the first five characters of the formula text,
' substitutes the x value in parentheses, and splits the text into single characters ending in an
' empty element. That array goes to Evaluate_Formula. Samples that raise the error flag, or that
' give NaN or infinity, count as undefined, and positions are accurate only to one step.
Imports System.Math

Module mdlGraphicTools

    ''' <summary>
    ''' Compares each pair of adjacent samples and records the left point whenever the value goes
    ''' from at most zero to above zero, or from above zero to at most zero. For example, yLeft =
    ''' -0.3 and yRight = 0.2 stores RootX = xLeft and RootY = -0.3.
    ''' </summary>
    Public Sub ComputeRoots(ByRef Funct As String)

        Dim tmpFormel() As String
        Dim xLeft, yLeft, xRight, yRight, xStep As Single
        Dim t1, t, z, i As Int32
        Dim boolError As Boolean
        Dim temp As Double
        xLeft = CSng(StandardSettings.MinimumX)
        xRight = CSng(StandardSettings.MaximumX)
        ' With the defaults of -5 to 5 the step is 10 / 5000 = 0.002. After this, xRight holds the
        ' current right sample rather than the range end.
        xStep = (xRight - xLeft) / 5000
        z = 0
        Dim tempString As String
        tempString = Mid(Funct, 6)
        ' The parentheses keep a negative value grouped, so x^2 at -5 becomes (-5)^2.
        tempString = tempString.Replace("x", "(" & CDec(xLeft) & ")")
        For t = 1 To Len(tempString)
            ' The array grows to Len + 1 elements, and its last index, t1 = Len, receives the
            ' empty terminator set at the next step.
            ReDim Preserve tmpFormel(t)
            tmpFormel(t - 1) = Mid(tempString, t, 1)
            t1 = t
        Next t
        tmpFormel(t1) = ""
        ' This restores the raw formula so the next Replace finds "x" again; without it every
        ' later step would reuse this step's value.
        tempString = Mid(Funct, 6)
        Evaluate_Formula(tmpFormel, t1, temp, boolError)
        If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
            yLeft = temp
        Else
            yLeft = Single.NaN
        End If
        i = 0


        Do
            ' Each step adds xStep to the previous position, so Single rounding accumulates over
            ' the 5000 steps.
            xRight = xLeft + xStep
            tempString = tempString.Replace("x", "(" & CDec(xRight) & ")")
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
                yRight = temp
                ' Comparisons with NaN are false, so a NaN left value falls through to the Else
                ' branch.
                If yLeft <= 0 Then
                    If yRight > 0 Then
                        ' ReDim Preserve grows each array by one and keeps the earlier entries; z
                        ' counts the roots found in this call.
                        ReDim Preserve RootX(z), RootY(z)
                        RootX(z) = xLeft
                        RootY(z) = yLeft
                        z = z + 1
                        xLeft = xRight
                        yLeft = yRight
                    Else
                        xLeft = xRight
                        yLeft = yRight
                    End If
                Else
                    ' A NaN left value, where an undefined stretch ends, is no sign change, so
                    ' no root is recorded there.
                    If yRight <= 0 And Not Single.IsNaN(yLeft) Then
                        ReDim Preserve RootX(z), RootY(z)
                        RootX(z) = xLeft
                        RootY(z) = yLeft
                        z = z + 1
                        xLeft = xRight
                        yLeft = yRight
                    Else
                        xLeft = xRight
                        yLeft = yRight
                    End If
                End If
            Else
                ' An undefined sample becomes the next left value, so a crossing right after a gap
                ' is not recorded.
                yRight = Single.NaN
                xLeft = xRight
                yLeft = yRight
            End If
            i = i + 1
        Loop While i < 5000

    End Sub

    ''' <summary>
    ''' Tests three consecutive samples at a time. It records a Max when the middle value is above
    ''' the left one and not below the right one, and a Min in the mirror case. For example, the
    ''' values 1, 3, 2 give a Max at xMid.
    ''' </summary>
    Public Sub Compute_Extremas(ByRef Funct As String)

        Dim tmpFormel() As String
        Dim xLeft, xMid, xRight, yLeft, yMid, yRight, xStep As Single
        Dim i, t1, z, t As Int32
        Dim boolError As Boolean
        Dim temp As Double
        xLeft = CSng(StandardSettings.MinimumX)
        xRight = CSng(StandardSettings.MaximumX)
        xStep = (xRight - xLeft) / 5000
        z = 0
        Dim TempString As String
        TempString = Mid(Funct, 6)
        TempString = TempString.Replace("x", "(" & CDec(xLeft) & ")")
        For t = 1 To Len(TempString)
            ReDim Preserve tmpFormel(t)
            tmpFormel(t - 1) = Mid(TempString, t, 1)
            t1 = t
        Next t
        tmpFormel(t1) = ""
        TempString = Mid(Funct, 6)
        Evaluate_Formula(tmpFormel, t1, temp, boolError)
        If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
            yLeft = temp
        Else
            yLeft = Single.NaN
        End If
        i = 0
        Do
            xMid = xLeft + xStep
            TempString = Mid(Funct, 6)
            TempString = TempString.Replace("x", "(" & CDec(xMid) & ")")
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
                yMid = temp
                ' A defined left value is required, and only then is the right sample evaluated.
                If Not Double.IsNaN(yLeft) Then
                    xRight = xMid + xStep
                    TempString = Mid(Funct, 6)
                    TempString = TempString.Replace("x", "(" & CDec(xRight) & ")")
                    For t = 1 To Len(TempString)
                        ReDim Preserve tmpFormel(t)
                        tmpFormel(t - 1) = Mid(TempString, t, 1)
                        t1 = t
                    Next t
                    tmpFormel(t1) = ""
                    TempString = Mid(Funct, 6)
                    Evaluate_Formula(tmpFormel, t1, temp, boolError)
                    If boolError = False And Not Double.IsNaN(temp) And Not Double.IsInfinity(temp) Then
                        yRight = temp
                        ' The left side uses a strict comparison and the right side does not. A
                        ' plateau such as 1, 3, 3 is therefore reported at its first point, and
                        ' the next triple 3, 3, … fails the test.
                        If yRight <= yMid And yMid > yLeft Then
                            ReDim Preserve ExtremaX(z), ExtremaY(z), ExtremaTyp(z)
                            ExtremaX(z) = xMid
                            ExtremaY(z) = yMid
                            ExtremaTyp(z) = "Max"
                            z = z + 1
                        ElseIf yRight >= yMid And yMid < yLeft Then
                            ReDim Preserve ExtremaX(z), ExtremaY(z), ExtremaTyp(z)
                            ExtremaX(z) = xMid
                            ExtremaY(z) = yMid
                            ExtremaTyp(z) = "Min"
                            z = z + 1
                        End If
                    End If
                End If
            Else
                yMid = Single.NaN
            End If
            ' The window slides by one step, so this right sample is evaluated again as the next
            ' middle.
            xLeft = xMid
            yLeft = yMid
            i = i + 1
        Loop While i < 5000

    End Sub

End Module
