''' <summary>
''' Draws a function plot onto a PictureBox: a framed plot area with axes, either gridlines or tick
''' marks, numeric labels and axis arrows, then one curve for each checked entry of the list, an
''' optional legend, and circled, labelled points taken from the RootX/RootY and ExtremaX/ExtremaY
''' arrays. All drawing happens in a logical space 140 units wide and 100 high, stretched over the
''' control, with fixed margins around the plot area. Each curve is sampled in steps of one
''' hundredth of the x range. At each sample, every x in the entry's formula text is replaced by the
''' sample value, and the text is split into characters and passed to Evaluate_Formula. Consecutive
''' valid results are joined by lines clipped at the top and bottom of the plot. RootX and ExtremaX
''' must hold at least one element, with NaN in the first element when there is nothing to mark.
''' </summary>
Module mdlDrawGraphic
    ''' <summary>
    ''' Pict is cleared and redrawn in full on each call. Limits, units, colours, gridlines, legend
    ''' and language all come from StandardSettings, so the same list can give a different picture
    ''' after the settings change.
    ''' </summary>
    Public Sub Draw_Graphic(ByRef Pict As PictureBox, ByRef List As CheckedListBox)
        'Margins of the plot area
        Dim cTrans, dTrans, aTrans, bTrans As Single
        'Position of the origin in the plot area
        Dim Origin_X, Origin_Y As Single
        'value description
        Dim Value As String
        'x step
        Dim Step_X As Single
        'x,y max and min
        Dim Y_Max, Y_Min, X_Max, X_Min As Single
        'x,y unit segments
        Dim Unit_X, Unit_Y As Single

        Dim Legend_Text As String = ""

        'Pen for x,y-axis
        Dim pPen As Pen
        'Interval
        Dim i, a, j, k As Integer
        'Format
        Dim Label_Font As Font
        'Colors for the differnt functions
        Dim FunctionColor(4) As Color
        'Used as pen-strok-color and to fill rectangle
        Dim pBrush As SolidBrush

        ' Holds the formula one character per element, with an empty element after the last
        ' character.
        Dim Test_Formula() As String
        Dim Formula_Length As Integer
        Dim Calculate_Value As Double
        Dim value_is_invalid As Boolean

        ' Prev and Next hold two neighbouring samples in data units; fb and ff are their
        ' horizontal positions and fa and fc their vertical positions in the logical space.
        Dim Prev_X, Prev_Y, Next_X, Next_Y, fb, ff, fa, fc As Single

        ' The thin pen width and small font size fit the 140 by 100 logical space that
        ' ScaleTransform below stretches over the control.
        pPen = New Pen(Color.Black, 0.1)
        Label_Font = New Font("Microsoft Sans Serif", 2.5)
        pBrush = New SolidBrush(Color.Black)

        'Graphics is invalidated when a Control is scaled
        Pict.BackColor = StandardSettings.GraphBackColor
        ' Refresh repaints the control in the new back colour and wipes the previous plot, so it
        ' has to run before any drawing or it would erase the new picture.
        Pict.Refresh()

        Dim g As Graphics = Pict.CreateGraphics
        ' For a 700 by 500 pixel control each logical unit becomes 5 pixels in both directions.
        g.ScaleTransform(Pict.Width / 140, (Pict.Height / 100))

        '-------------------------------------------------------------------
        '-------------------------------------------------------------------
        '-------------------------------------------------------------------
        aTrans = 15
        ' Margins in logical units: aTrans left, bTrans right, cTrans top, dTrans bottom, leaving
        ' a plot area of 119 by 79 with wider left and bottom margins for the labels.
        bTrans = 6
        cTrans = 6
        dTrans = 15

        'Set x,y min and x,y max
        X_Min = CSng(StandardSettings.MinimumX)
        Y_Min = CSng(StandardSettings.MinimumY)
        X_Max = CSng(StandardSettings.MaximumX)
        Y_Max = CSng(StandardSettings.MaximumY)

        'Set unit segments of x,y unit
        Unit_X = CSng(StandardSettings.UnitX)
        Unit_Y = CSng(StandardSettings.UnitY)

        FunctionColor(0) = StandardSettings.GraphTrace1Color
        FunctionColor(1) = StandardSettings.GraphTrace2Color
        FunctionColor(2) = StandardSettings.GraphTrace3Color
        FunctionColor(3) = StandardSettings.GraphTrace4Color
        FunctionColor(4) = StandardSettings.GraphTrace5Color

        g.DrawRectangle(pPen, aTrans, cTrans, 140 - aTrans - bTrans, 100 - cTrans - dTrans)

        Dim Pos_X, Pos_Y As Single
        ' Distance from the top of the plot area down to y = 0; with Y from -10 to 10 it is 0.5 *
        ' 79 = 39.5, and the axis is skipped when zero lies outside the y range.
        Origin_Y = (Y_Max / (Y_Max - Y_Min)) * (100 - cTrans - dTrans)
        If Origin_Y >= 0 And Origin_Y <= 100 - cTrans - dTrans Then g.DrawLine(pPen, aTrans, cTrans + Origin_Y, 140 - bTrans, cTrans + Origin_Y)
        ' Distance from the left edge to x = 0; with X from -5 to 5 it is 0.5 * 119 = 59.5.
        Origin_X = (-1 * X_Min / (X_Max - X_Min)) * (140 - aTrans - bTrans)
        If Origin_X >= 0 And Origin_X <= 140 - aTrans - bTrans Then g.DrawLine(pPen, aTrans + Origin_X, cTrans, aTrans + Origin_X, 100 - dTrans)
        If StandardSettings.Gridlines = True Then
            Pos_X = 0
            i = 0
            ' With X from -5 to 5 and Unit_X 1, lines fall every 11.9 units, labelled -5 to 5.
            While Pos_X <= 140 - aTrans - bTrans And Unit_X > 0
                ' Lines start at X_Min and repeat every Unit_X, so they fall on zero only when
                ' X_Min is a multiple of Unit_X. A unit of 0, which Options lets through, draws
                ' none, since Pos_X would never pass the width.
                Pos_X = (i * Unit_X) / (X_Max - X_Min) * (140 - aTrans - bTrans)
                If Pos_X <= 140 - aTrans - bTrans Then
                    g.DrawLine(pPen, aTrans + Pos_X, cTrans, aTrans + Pos_X, 100 - dTrans)

                    ' Each label is shifted left by one unit per character so it sits roughly
                    ' centred under its line.
                    g.DrawString(CStr(X_Min + (i * Unit_X)), Label_Font, pBrush, aTrans + Pos_X - (CStr(X_Min + (i * Unit_X)).Length * 1), 100 - dTrans + 2)

                    i = i + 1
                Else
                    Exit While
                End If
            End While

            Pos_Y = 0
            i = 0
            While Pos_Y <= 100 - cTrans - dTrans And Unit_Y > 0
                ' Lines start at Y_Max and go down every Unit_Y, none for a unit of 0 as for
                ' Unit_X.
                Pos_Y = (i * Unit_Y) / (Y_Max - Y_Min) * (100 - cTrans - dTrans)
                If Pos_Y <= 100 - cTrans - dTrans Then
                    g.DrawLine(pPen, aTrans, cTrans + Pos_Y, 140 - bTrans, cTrans + Pos_Y)

                    ' Y labels sit 9 units left of the frame and 2 units above their line,
                    ' counting down from Y_Max.
                    g.DrawString(CStr(Y_Max - (i * Unit_Y)), Label_Font, pBrush, aTrans - 9, cTrans + Pos_Y - 2)

                    i = i + 1
                Else
                    Exit While
                End If
            End While

        Else
            ' Without gridlines, short ticks of 1.5 units mark each unit step, with the same
            ' spacing and labels as the gridlines.
            Pos_X = 0
            i = 0
            While Pos_X <= 140 - aTrans - bTrans And Unit_X > 0

                Pos_X = (i * Unit_X) / (X_Max - X_Min) * (140 - aTrans - bTrans)

                If Pos_X <= 140 - aTrans - bTrans Then
                    ' Ticks go on the x axis when it is visible, on the top edge when y = 0 lies
                    ' above the plot, and on the bottom edge when it lies below.
                    If Origin_Y >= 0 And Origin_Y <= 100 - cTrans - dTrans Then
                        g.DrawLine(pPen, aTrans + Pos_X, cTrans + Origin_Y, aTrans + Pos_X, cTrans + Origin_Y - 1.5F)
                    ElseIf Origin_Y < 0 Then
                        g.DrawLine(pPen, aTrans + Pos_X, cTrans, aTrans + Pos_X, cTrans + 1.5F)
                    ElseIf Origin_Y > (100 - cTrans - aTrans) Then
                        g.DrawLine(pPen, aTrans + Pos_X, 100 - dTrans, aTrans + Pos_X, 100 - dTrans - 1.5F)
                    End If
                    g.DrawString(CStr(X_Min + (i * Unit_X)), Label_Font, pBrush, aTrans + Pos_X - (CStr(X_Min + (i * Unit_X)).Length * 1), 100 - dTrans + 2)

                    i = i + 1
                Else
                    Exit While
                End If
            End While

            Pos_Y = 0
            i = 0
            While Pos_Y <= 100 - cTrans - dTrans And Unit_Y > 0
                Pos_Y = (i * Unit_Y) / (Y_Max - Y_Min) * (100 - cTrans - dTrans)
                If Pos_Y <= 100 - cTrans - dTrans Then

                    ' Y ticks point right from the y axis, or sit at the left or right edge when x
                    ' = 0 is off the plot.
                    If Origin_X >= 0 And Origin_X <= 140 - aTrans - bTrans Then
                        g.DrawLine(pPen, aTrans + Origin_X, cTrans + Pos_Y, aTrans + Origin_X + 1.5F, cTrans + Pos_Y)
                    ElseIf Origin_X < 0 Then
                        g.DrawLine(pPen, aTrans, cTrans + Pos_Y, aTrans + 1.5F, cTrans + Pos_Y)
                    ElseIf Origin_X > (140 - aTrans - bTrans) Then
                        g.DrawLine(pPen, 140 - bTrans, cTrans + Pos_Y, 140 - bTrans - 1.5F, cTrans + Pos_Y)
                    End If
                    g.DrawString(CStr(Y_Max - (i * Unit_Y)), Label_Font, pBrush, aTrans - 9, cTrans + Pos_Y - 2)
                    i = i + 1
                Else
                    Exit While
                End If

            End While
        End If

        ' The axis names and arrows have fixed positions that do not depend on the data.
        g.DrawString("Y", Label_Font, pBrush, 2, 30)
        g.DrawLine(pPen, 3.5F, 28, 3.5F, 20)
        g.DrawLine(pPen, 3.5F, 20, 2.75F, 23)
        g.DrawLine(pPen, 3.5F, 20, 4.25F, 23)


        g.DrawString("X", Label_Font, pBrush, 93, 92)
        g.DrawLine(pPen, 99, 94, 107, 94)

        g.DrawLine(pPen, 107, 94, 104, 93.25F)
        g.DrawLine(pPen, 107, 94, 104, 94.75F)

        '-------------------------------------------------------------------

        Step_X = (X_Max - X_Min) / 100

        ' Each checked entry becomes one curve, coloured by its position among the checked
        ' entries.
        For a = 0 To List.CheckedItems.Count - 1
            Prev_X = X_Min
            ' The formula is the entry text from its sixth character on; the first five characters
            ' are not evaluated.
            Value = Mid$(List.CheckedItems(a), 6)
            ' Every x is replaced by the value in parentheses, so a negative value such as -5
            ' becomes (-5) and keeps its sign inside expressions like 2*x.
            Value = Value.Replace("x", "(" & CDec(Prev_X) & ")")

            For i = 1 To Len(Value)
                ReDim Preserve Test_Formula(i)
                Test_Formula(i - 1) = Mid$(Value, i, 1)
                Formula_Length = i
            Next
            Test_Formula(Formula_Length) = ""

            ' Value was overwritten by the substitution and must hold the raw formula again before
            ' the next sample replaces x.
            Value = Mid$(List.CheckedItems(a), 6)

            ' The flag is cleared before each call; after the call the result is read from
            ' Calculate_Value and value_is_invalid.
            value_is_invalid = False
            Call Evaluate_Formula(Test_Formula, Formula_Length, Calculate_Value, value_is_invalid)

            ' An invalid, NaN or infinite result is stored as NaN, so no segment starts from this
            ' point.
            If value_is_invalid = False And Double.IsNaN(Calculate_Value) = False And Double.IsInfinity(Calculate_Value) = False Then
                Prev_Y = Calculate_Value
            Else
                Prev_Y = Single.NaN
            End If

            'on screen
            For i = 0 To 100
                ' The loop runs 101 times, so the last Next_X lies one step past X_Max; that
                ' segment ends beyond the right edge and the ff check below drops it.
                Next_X = Prev_X + Step_X
                Value = Value.Replace("x", "(" & CDec(Next_X) & ")")
                For j = 1 To Len(Value)
                    ReDim Preserve Test_Formula(j)
                    Test_Formula(j - 1) = Mid$(Value, j, 1)
                    Formula_Length = j
                Next
                Test_Formula(Formula_Length) = ""


                value_is_invalid = False

                ' Restores the raw formula for the next iteration's substitution, after
                ' Test_Formula has already been built from the substituted text.
                Value = Mid$(List.CheckedItems(a), 6)
                Call Evaluate_Formula(Test_Formula, Formula_Length, Calculate_Value, value_is_invalid)
                If value_is_invalid = False And Double.IsNaN(Calculate_Value) = False And Double.IsInfinity(Calculate_Value) = False Then
                    Next_Y = Calculate_Value

                    ' A segment is drawn only when both ends are valid, which leaves gaps where
                    ' the formula fails, for example around a division by zero.
                    If Not (Double.IsNaN(Prev_Y)) Then
                        pPen.Color = FunctionColor(a)
                        pPen.Width = 0.6

                        ' Maps x to the logical space relative to the origin; with X from -5 to 5,
                        ' x = 2 gives 15 + 59.5 + 23.8 = 98.3.
                        fb = aTrans + Origin_X + Prev_X / (X_Max - X_Min) * (140 - aTrans - bTrans)
                        ff = aTrans + Origin_X + Next_X / (X_Max - X_Min) * (140 - aTrans - bTrans)

                        ' Y grows upward, so it is subtracted; with Y from -10 to 10, y = 5 gives
                        ' 6 + 39.5 - 19.75 = 25.75.
                        fa = cTrans + Origin_Y - Prev_Y / (Y_Max - Y_Min) * (100 - cTrans - dTrans)
                        fc = cTrans + Origin_Y - Next_Y / (Y_Max - Y_Min) * (100 - cTrans - dTrans)

                        ' Segments are clipped only at the top and bottom edges. A segment with
                        ' both ends outside is not drawn at all, even if it crosses the plot.
                        If ff <= (140 - bTrans) And fa >= cTrans And fa <= 100 - dTrans And fc >= cTrans And fc <= (100 - dTrans) Then
                            g.DrawLine(pPen, fb, fa, ff, fc)
                        ElseIf ff <= (140 - bTrans) And fa >= cTrans And fa <= 100 - dTrans And fc < cTrans Then


                            ' Cuts the segment where it meets the top edge: with fa = 10, fc = 2,
                            ' fb = 50 and ff = 51, the fraction is (6 - 10) / (2 - 10) = 0.5, so
                            ' it ends at 50.5, 6.
                            ff = ((cTrans - fa) / (fc - fa)) * (ff - fb) + fb
                            fc = cTrans
                            g.DrawLine(pPen, fb, fa, ff, fc)

                        ElseIf ff <= (140 - bTrans) And fa >= cTrans And fa <= 100 - dTrans And fc > (100 - dTrans) Then

                            ' The end lies below the bottom edge, so the segment is cut at 100 -
                            ' dTrans in the same way.
                            ff = ((fa - (100 - dTrans)) / (fa - fc)) * (ff - fb) + fb
                            fc = 100 - dTrans
                            g.DrawLine(pPen, fb, fa, ff, fc)

                        ElseIf ff <= (140 - bTrans) And fc >= cTrans And fc <= 100 - dTrans And fa < cTrans Then

                            ' The start lies above the top edge; the fraction is measured back
                            ' from the visible end point to where the segment meets the top.
                            fb = ff - ((cTrans - fc) / (fa - fc)) * (ff - fb)
                            fa = cTrans
                            g.DrawLine(pPen, fb, fa, ff, fc)

                        ElseIf ff <= (140 - bTrans) And fc >= cTrans And fc <= 100 - dTrans And fa > 100 - dTrans Then

                            ' The start lies below the bottom edge and is moved up along the
                            ' segment to the bottom border.
                            fb = ff - ((fc - (100 - dTrans)) / (fc - fa)) * (ff - fb)
                            fa = 100 - dTrans
                            g.DrawLine(pPen, fb, fa, ff, fc)
                        End If

                    End If
                Else
                    ' Marks this sample as invalid so the next iteration draws no segment from it.
                    Next_Y = Single.NaN
                End If
                ' The current sample becomes the start of the next segment.
                Prev_X = Next_X
                Prev_Y = Next_Y

            Next

        Next

        ' The legend box is filled with the back colour so curves drawn earlier do not show
        ' through it.
        If StandardSettings.Legend = True Then
            pBrush.Color = StandardSettings.GraphBackColor
            pPen.Color = Color.Black
            pPen.Width = 0.1

            ' The box starts 33 units left of the right margin, 3 below the top, and grows by 5.5
            ' units per checked entry.
            g.FillRectangle(pBrush, 140 - bTrans - 33, cTrans + 3, 32, (List.CheckedItems.Count * 5.5F))
            g.DrawRectangle(pPen, 140 - bTrans - 33, cTrans + 3, 32, (List.CheckedItems.Count * 5.5F))
            pBrush.Color = Color.Black
            For i = 0 To List.CheckedItems.Count - 1
                pPen.Color = FunctionColor(i)
                pPen.Width = 0.6
                ' Entry i has a 6-unit colour sample at height cTrans + 1 + (i + 1) * 5, that is
                ' 12, 17, 22 and so on, with its text just to the right.
                g.DrawLine(pPen, 140 - bTrans - 32, cTrans + 1 + (i + 1) * 5, 140 - bTrans - 26, cTrans + 1 + (i + 1) * 5)

                ' The legend shows the full entry text, including the first five characters that
                ' are cut off for evaluation.
                Legend_Text = CStr(List.CheckedItems(i))

                Dim Legend_Size = g.MeasureString(Legend_Text, Label_Font)

                ' Text wider than 25 is shortened by adding characters to a prefix until prefix
                ' plus "..." becomes too wide, then keeping one character fewer.
                If (Legend_Size.Width) > 25 Then
                    For k = 0 To CStr(List.CheckedItems(i)).Length - 1
                        Legend_Text = CStr(List.CheckedItems(i)).Substring(0, k) + "..."
                        Legend_Size = g.MeasureString(Legend_Text, Label_Font)
                        If (Legend_Size.Width) > 25 Then
                            Legend_Text = CStr(List.CheckedItems(i)).Substring(0, k - 1) + "..."
                            Exit For
                        End If
                    Next
                End If

                ' Both branches draw the same; for any other Language value no legend text is
                ' drawn.
                If StandardSettings.Language = "English" Then
                    g.DrawString(Legend_Text, Label_Font, pBrush, 140 - bTrans - 25, cTrans - 1.25 + (i + 1) * 5)
                ElseIf StandardSettings.Language = "Deutsch" Then
                    g.DrawString(Legend_Text, Label_Font, pBrush, 140 - bTrans - 25, cTrans - 1.25 + (i + 1) * 5)
                End If
            Next

        End If

        ' A NaN first element means there are no roots to mark.
        If Double.IsNaN(RootX(0)) = False Then
            For i = 0 To RootX.GetUpperBound(0)
                ' Uses the same mapping as the curves, so the marks line up with the plotted
                ' lines.
                fb = aTrans + Origin_X + ((RootX(i) / (X_Max - X_Min)) * (140 - aTrans - bTrans))
                ff = cTrans + Origin_Y - ((RootY(i)) / (Y_Max - Y_Min)) * (100 - cTrans - dTrans)
                ' Only the vertical position is checked, so points left or right of the plot area
                ' are still drawn.
                If ff >= cTrans And ff <= (100 - dTrans) Then
                    pPen.Color = Color.Black
                    pPen.Width = 0.6
                    g.DrawEllipse(pPen, fb - 1.5F, ff - 1.5F, 3, 3)

                    pBrush.Color = StandardSettings.GraphBackColor
                    pPen.Width = 0.1

                    ' The 17 by 10 value box goes 12 units above the point when that stays inside
                    ' the space, otherwise 2 units below it.
                    If ff - 12 >= 0 Then
                        ' A box that would pass the right edge at 140 is moved to x = 123, so it
                        ' ends exactly at that edge.
                        If fb + 17 <= (140) Then
                            g.FillRectangle(pBrush, fb, ff - 12, 17, 10)
                            g.DrawRectangle(pPen, fb, ff - 12, 17, 10)
                            ff = ff - 12
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(RootX(i), "0.00"), Label_Font, pBrush, fb, ff)
                            ff += 5
                            g.DrawString("y = " & Format(RootY(i), "0.00"), Label_Font, pBrush, fb, ff)
                        Else
                            g.FillRectangle(pBrush, 123, ff - 12, 17, 10)
                            g.DrawRectangle(pPen, 123, ff - 12, 17, 10)
                            ff = ff - 12
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(RootX(i), "0.00"), Label_Font, pBrush, 123, ff)
                            ff += 5
                            g.DrawString("y = " & Format(RootY(i), "0.00"), Label_Font, pBrush, 123, ff)
                        End If
                    Else
                        If (fb + 17) <= (140) Then
                            g.FillRectangle(pBrush, fb, ff + 2, 17, 10)
                            g.DrawRectangle(pPen, fb, ff + 2, 17, 10)
                            ff = ff + 2
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(RootX(i), "0.00"), Label_Font, pBrush, fb, ff)
                            ff += 5
                            g.DrawString("y = " & Format(RootY(i), "0.00"), Label_Font, pBrush, fb, ff)
                        Else
                            g.FillRectangle(pBrush, 123, ff + 2, 17, 10)
                            g.DrawRectangle(pPen, 123, ff + 2, 17, 10)
                            ff = ff + 2
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(RootX(i), "0.00"), Label_Font, pBrush, 123, ff)
                            ff += 5
                            g.DrawString("y = " & Format(RootY(i), "0.00"), Label_Font, pBrush, 123, ff)
                        End If
                    End If


                End If

            Next
        End If

        ' Extrema are marked and labelled exactly like roots, skipped when the first element is
        ' NaN.
        If Double.IsNaN(ExtremaX(0)) = False Then
            For i = 0 To ExtremaX.GetUpperBound(0)
                fb = aTrans + Origin_X + ((ExtremaX(i) / (X_Max - X_Min)) * (140 - aTrans - bTrans))
                ff = cTrans + Origin_Y - ((ExtremaY(i)) / (Y_Max - Y_Min)) * (100 - cTrans - dTrans)
                If ff >= cTrans And ff <= (100 - dTrans) Then
                    pPen.Color = Color.Black
                    pPen.Width = 0.6
                    g.DrawEllipse(pPen, fb - 1.5F, ff - 1.5F, 3, 3)

                    pBrush.Color = StandardSettings.GraphBackColor
                    pPen.Width = 0.1

                    If ff - 12 >= 0 Then
                        If (fb + 17) <= (140) Then
                            g.FillRectangle(pBrush, fb, ff - 12, 17, 10)
                            g.DrawRectangle(pPen, fb, ff - 12, 17, 10)
                            ff = ff - 12
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(ExtremaX(i), "0.00"), Label_Font, pBrush, fb, ff)
                            ff += 5
                            g.DrawString("y = " & Format(ExtremaY(i), "0.00"), Label_Font, pBrush, fb, ff)
                        Else
                            g.FillRectangle(pBrush, 123, ff - 12, 17, 10)
                            g.DrawRectangle(pPen, 123, ff - 12, 17, 10)
                            ff = ff - 12
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(ExtremaX(i), "0.00"), Label_Font, pBrush, 123, ff)
                            ff += 5
                            g.DrawString("y = " & Format(ExtremaY(i), "0.00"), Label_Font, pBrush, 123, ff)
                        End If
                    Else
                        If (fb + 17) <= (140) Then
                            g.FillRectangle(pBrush, fb, ff + 2, 17, 10)
                            g.DrawRectangle(pPen, fb, ff + 2, 17, 10)
                            ff = ff + 2
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(ExtremaX(i), "0.00"), Label_Font, pBrush, fb, ff)
                            ff += 5
                            g.DrawString("y = " & Format(ExtremaY(i), "0.00"), Label_Font, pBrush, fb, ff)
                        Else
                            g.FillRectangle(pBrush, 123, ff + 2, 17, 10)
                            g.DrawRectangle(pPen, 123, ff + 2, 17, 10)
                            ff = ff + 2
                            pBrush.Color = Color.Black
                            g.DrawString("x = " & Format(ExtremaX(i), "0.00"), Label_Font, pBrush, 123, ff)
                            ff += 5
                            g.DrawString("y = " & Format(ExtremaY(i), "0.00"), Label_Font, pBrush, 123, ff)
                        End If
                    End If

                End If

            Next
        End If

        ' The Graphics, pen, font and brush were all created in this method and are released here.
        g.Dispose()
        pPen.Dispose()
        Label_Font.Dispose()
        pBrush.Dispose()
    End Sub
End Module
