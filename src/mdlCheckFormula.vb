''' <summary>
''' Checks that a tokenised calculator formula, or a function definition beginning with y(x)=, is
''' well formed, without evaluating it. Both subs take an array of one-character tokens that ends in
''' an empty string. Each walks that array once, branching on numbers, operators and parentheses,
''' and letter runs that must spell a known function name, and checks what each token may be
''' followed by. A second pass then counts parentheses up to index InpCount. On the first problem
''' found they set SynErr to True and ErrPos to the offending index and return; nothing here sets
''' SynErr to False, so the caller must clear it beforehand.
''' </summary>
Module mdlCheckFormula
    '_______________________________________________________________
    '
    '       Procedure Check_Formula(Input,InpCount,SynErr,ErrPos)
    '_______________________________________________________________
    '
    '       purpose:    checks the syntactic structure of a formula
    '_______________________________________________________________
    '
    '___________ Check _________________ Formula____________________

    Public Sub Check_Formula(ByVal Input() As String, ByVal InpCount As Integer, ByRef SynErr As Boolean, ByRef ErrPos As Integer)
        '------ declaration of local variables ----------------------27.8.97

        Dim OpenParantNr, CloseParantNr As Integer
        ' Records whether the number being scanned already holds a decimal separator, so that a
        ' second one can be caught.
        Dim PointOcc As Boolean
        ' Names accepted for a letter run, compared exactly against the concatenated tokens; "e^"
        ' includes its caret, and "PI" is the only entry the scan below ends without a following
        ' "(".
        Dim Functions(9) As String
        Dim i, j, h As Integer
        Dim TestChar, TestString, NextStringProof As String
        ' The decimal separator comes from the current culture, so whether "," or "." counts as
        ' the number point depends on that setting.
        Dim LocalFormat As System.Globalization.NumberFormatInfo = System.Globalization.NumberFormatInfo.CurrentInfo

        '-------------------------------------------------------------27.8.97
        Functions(0) = "sin"
        Functions(1) = "cos"
        Functions(2) = "tan"
        Functions(3) = "arsin"
        Functions(4) = "arcos"
        Functions(5) = "artan"
        Functions(6) = "ln"
        Functions(7) = "e^"
        Functions(8) = "sqrt"
        Functions(9) = "PI"
        '_______________________________________________________________

        i = 0
        TestString = Input(i)
        ' The array must hold an empty string after the last token: the scan stops only there, and
        ' each Input(i + 1) lookahead reads it as the end of input.
        Do Until TestString = ""
            Select Case TestString
                ' This is a string range test, so a one-character digit token falls between "0"
                ' and "9"; the separator is also routed here so that a number such as ".5" can
                ' start with it.
                Case "0" To "9", LocalFormat.NumberDecimalSeparator
                    If TestString = "0" Then  'invalid input like 0 0; 0 4; ...
                        NextStringProof = Input(i + 1)
                        Select Case NextStringProof
                            Case ")", LocalFormat.NumberDecimalSeparator, "+", "-", "*", "/", "^", "°", ""
                                ' j = 1 steps past the lone "0"; a separator after it then takes
                                ' the separator branch, where the preceding "0" allows "0." with
                                ' no digit following.
                                j = 1
                            Case Else
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                        End Select
                    Else
                        If TestString = LocalFormat.NumberDecimalSeparator Then
                            PointOcc = True
                            ' A separator with no digit after it, nor a "0" before it, is no number.
                            If Not (Input(i + 1) Like "#") And (i = 0 OrElse Input(i - 1) <> "0") Then
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                            End If
                        Else
                            PointOcc = False
                        End If
                        'scan next digits
                        j = 1
                        ' Worked example: tokens 1,2,.,5,+ starting at i = 0 build "12", "12.",
                        ' "12.5" and "12.5+"; the separator sets PointOcc at j = 2, and the "+" at
                        ' j = 4 ends the loop, so i jumps to 4 and the operator is checked next.
                        Do 'till no digits remain
                            TestString &= Input(i + j)
                            ' Each appended token adds one character, so position j + 1 of the
                            ' growing string is exactly the token just appended.
                            TestChar = Mid(TestString, j + 1, 1)


                            If TestChar = LocalFormat.NumberDecimalSeparator Then
                                If PointOcc Then  'error in digit-input like (2.4.3)
                                    SynErr = True
                                    ErrPos = i + j
                                    Exit Sub
                                Else
                                    PointOcc = True
                                End If
                            Else  'test validity of digits
                                Select Case TestChar
                                    Case "0" To "9"
                                    Case ")", "+", "-", "*", "/", "°", "^", "" 'digit string ends validly
                                        ' j is left on the terminator, which is not consumed: the
                                        ' outer loop checks it as an operator or stops on the
                                        ' empty string.
                                        Exit Do
                                    Case Else
                                        SynErr = True
                                        ' ErrPos names the bad token itself; for example, "2x"
                                        ' fails at index 1.
                                        ErrPos = i + j
                                        Exit Sub
                                End Select
                            End If
                            j += 1
                        Loop
                    End If
                    i += j
                    TestString = Input(i)
                Case "(", ")", "+", "-", "*", "/", "^", "°"
                    If i = 0 Then  'invalid input like -2; (-x) allowing -
                        ' At the start, only a unary minus or an opening parenthesis may appear.
                        If TestString <> "-" And TestString <> "(" Then
                            SynErr = True
                            ErrPos = i
                            Exit Sub
                        End If
                    End If
                    ' ")" and "°" close an operand, so only another ")", a binary operator or the
                    ' end may follow; "°" may follow ")" but not another "°".
                    If TestString = ")" Or TestString = "°" Then
                        NextStringProof = Input(i + 1)
                        Select Case NextStringProof
                            Case ")", "+", "-", "*", "/", "^", ""
                            Case "°"
                                If TestString <> ")" Then
                                    SynErr = True
                                    ErrPos = i
                                    Exit Sub
                                End If
                            Case Else
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                        End Select
                    Else
                        ' The remaining tokens ("(", "+", "-", "*", "/", "^") need an operand
                        ' next, so a closer, a binary operator other than "-", "°" or the end
                        ' right after them is rejected; a number, a letter or "(" passes.
                        NextStringProof = Input(i + 1)
                        Select Case NextStringProof
                            Case ")", "+", "*", "/", "^", "°", ""
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                            Case "-" 'special-case -, but invalid input like 2--3
                                ' A "-" after an operator or "(" is accepted as a sign, as in
                                ' 2*-3. It is rejected when the current token is a leading "-" (so
                                ' "--" at index 0), or when the token after that sign is another
                                ' "-"; for example, 2*--3 fails at the "*".
                                If (i = 0 And TestString = "-") Or Input(i + 2) = "-" Then
                                    SynErr = True
                                    ErrPos = i
                                    Exit Sub
                                End If
                        End Select
                    End If
                    i += 1
                    TestString = Input(i)
                Case Else ' statement for all other characters = functions
                    j = 1

                    ' Letters are gathered until "(" or an "I" is reached; the "(" is not
                    ' appended, so "sin(" yields "sin" with j = 3 pointing at the parenthesis.
                    Do 'test next characters for function
                        NextStringProof = Input(i + j)
                        Select Case NextStringProof
                            Case "(" 'end of function
                                Exit Do
                            Case "I" 'scan until "PI"
                                ' An "I" ends the name at once and is consumed, so "PI" needs no
                                ' parenthesis and the outer loop resumes at the token after it.
                                TestString &= Input(i + j)
                                j += 1
                                Exit Do
                            ' A letter run that reaches the end of input without "(" or "I" is
                            ' rejected at its first letter.
                            Case ""
                                SynErr = True
                                ErrPos = i 'means -1 compared to external counter 0
                                Exit Sub
                            Case Else
                                TestString &= Input(i + j)
                                j += 1
                        End Select
                    Loop

                    ' Only an exact match passes; a run such as "sinx(" gives "sinx" and fails.
                    For h = 0 To UBound(Functions)
                        If TestString = Functions(h) Then
                            ' For every name except PI, this lands on the "(", which the operator
                            ' branch then checks.
                            i += j 'jump exact to next character
                            TestString = Input(i)
                            ' Continue Do restarts the outer Do Until loop, because the inner scan
                            ' loop has already ended; this skips the error lines below.
                            Continue Do
                        End If
                    Next
                    ' No listed name matched, and ErrPos is the first letter of the run.
                    SynErr = True
                    ErrPos = i
                    Exit Sub
            End Select
        Loop

        ' Bracket balance is checked in its own pass because the token scan above only looks one
        ' or two tokens ahead.
        OpenParantNr = 0 : CloseParantNr = 0
        ' Indices 0 through InpCount inclusive are read, so the array must reach index InpCount.
        For i = 0 To InpCount
            Select Case Input(i)
                Case "("
                    OpenParantNr += 1
                Case ")"
                    ' A ")" with no unmatched "(" before it fails at its own index, even if a
                    ' later "(" would make the totals equal.
                    If CloseParantNr < OpenParantNr Then
                        CloseParantNr += 1
                    Else
                        SynErr = True
                        ErrPos = i
                        Exit Sub
                    End If
            End Select
        Next

        If (OpenParantNr <> CloseParantNr) Then
            SynErr = True
            ' An unclosed "(" has no single culprit, so the error is placed at InpCount.
            ErrPos = InpCount
        End If
    End Sub
    '_______________________________________________________________
    '
    '       Procedure Check_Function(Input,InpCount,SynErr,ErrPos)
    '_______________________________________________________________
    '
    '       purpose:    checks the syntactic structure of a function
    '_______________________________________________________________
    '
    '__________ Check ___________________ Function_____________________

    Public Sub Check_Function(ByVal Input() As String, ByVal InpCount As Integer, ByRef SynErr As Boolean, ByRef ErrPos As Integer)

        Dim OpenParantNr, CloseParantNr As Integer
        Dim PointOcc As Boolean
        Dim Functions(9) As String
        Dim i, j, h As Integer
        Dim NextStringProof As String
        Dim TestString As String
        Dim TestChar As String
        Dim LocalFormat As System.Globalization.NumberFormatInfo = System.Globalization.NumberFormatInfo.CurrentInfo

        '-------------------------------------------------------------27.8.97
        '       checks the syntactic structure of a SciCa-function y(x)=...
        '_______________________________________________________________
        Functions(0) = "sin"
        Functions(1) = "cos"
        Functions(2) = "tan"
        Functions(3) = "arsin"
        Functions(4) = "arcos"
        Functions(5) = "artan"
        Functions(6) = "ln"
        Functions(7) = "e^"
        Functions(8) = "sqrt"
        Functions(9) = "PI"
        '_______________________________________________________________
        TestString = Input(0) & Input(1) & Input(2) & Input(3) & Input(4)
        If TestString <> "y(x)=" Then
            SynErr = True
            ErrPos = 0
            Exit Sub
        Else
            i = 5
            TestString = Input(i)
            ' An empty body sets the error but does not return; the scan loop below then does not
            ' run at all.
            If TestString = "" Then
                SynErr = True
                ErrPos = i
            End If
        End If

        Do Until TestString = ""
            Select Case TestString
                ' x is the only variable and counts as a complete operand, so only a binary
                ' operator, "°", ")" or the end may follow it; "x2" and "x(" both fail at the x.
                Case "x" 'testing functions
                    NextStringProof = Input(i + 1)
                    Select Case NextStringProof
                        Case "+", "-", "*", "/", "^", "°", ")", ""
                            i += 1
                            TestString = Input(i)
                        Case Else
                            SynErr = True
                            ErrPos = i
                            Exit Sub
                    End Select
                ' Numbers are checked exactly as in Check_Formula; the worked example there
                ' applies here too.
                Case "0" To "9", LocalFormat.NumberDecimalSeparator
                    If TestString = "0" Then  'invalid input like 0 0; 0 4; ...
                        NextStringProof = Input(i + 1)
                        Select Case NextStringProof
                            Case ")", LocalFormat.NumberDecimalSeparator, "+", "-", "*", "/", "^", "°", ""
                                j = 1
                            Case Else
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                        End Select
                    Else
                        If TestString = LocalFormat.NumberDecimalSeparator Then
                            PointOcc = True
                            ' A separator with no digit after it, nor a "0" before it, is no number.
                            If Not (Input(i + 1) Like "#") And (i = 0 OrElse Input(i - 1) <> "0") Then
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                            End If
                        Else
                            PointOcc = False
                        End If
                        'scan next digits
                        j = 1
                        Do 'till no digits remain
                            TestString &= Input(i + j)
                            TestChar = Mid(TestString, j + 1, 1)

                            If TestChar = LocalFormat.NumberDecimalSeparator Then
                                If PointOcc Then  'error in digit-input like (2.4.3)
                                    SynErr = True
                                    ErrPos = i + j
                                    Exit Sub
                                Else
                                    PointOcc = True
                                End If
                            Else  'test validity of digits
                                Select Case TestChar
                                    Case "0" To "9"
                                    Case ")", "+", "-", "*", "/", "°", "^", "" 'digit string ends validly
                                        Exit Do
                                    Case Else
                                        SynErr = True
                                        ErrPos = i + j
                                        Exit Sub
                                End Select
                            End If
                            j += 1
                        Loop
                    End If
                    i += j
                    TestString = Input(i)
                Case "(", ")", "+", "-", "*", "/", "^", "°"
                    ' The start-of-input rule uses index 5, the first body token, instead of 0.
                    If i = 5 Then  'invalid input like -2; (-x) allowing -
                        If TestString <> "-" And TestString <> "(" Then
                            SynErr = True
                            ErrPos = i
                            Exit Sub
                        End If
                    End If
                    If TestString = ")" Or TestString = "°" Then
                        NextStringProof = Input(i + 1)
                        Select Case NextStringProof
                            Case ")", "+", "-", "*", "/", "^", ""
                            Case "°"
                                If TestString <> ")" Then
                                    SynErr = True
                                    ErrPos = i
                                    Exit Sub
                                End If
                            Case Else
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                        End Select
                    Else
                        NextStringProof = Input(i + 1)
                        Select Case NextStringProof
                            Case ")", "+", "*", "/", "^", "°", ""
                                SynErr = True
                                ErrPos = i
                                Exit Sub
                            Case "-" 'special case -, but invalid input like 2--3
                                ' As in Check_Formula, with index 5 for the start of the body.
                                If (i = 5 And TestString = "-") Or Input(i + 2) = "-" Then
                                    SynErr = True
                                    ErrPos = i
                                    Exit Sub
                                End If
                        End Select
                    End If
                    i += 1
                    TestString = Input(i)
                ' Names are scanned as in Check_Formula; a run that begins with x never reaches
                ' this point, because the "x" case above catches it first.
                Case Else ' statement for all other characters = functions
                    j = 1

                    Do 'test next characters for function
                        NextStringProof = Input(i + j)
                        Select Case NextStringProof
                            Case "(" 'end of function
                                Exit Do
                            Case "I" 'scan until "PI"
                                TestString &= Input(i + j)
                                j += 1
                                Exit Do
                            Case ""
                                SynErr = True
                                ErrPos = i 'means -1 compared to external counter 0
                                Exit Sub
                            Case Else
                                TestString &= Input(i + j)
                                j += 1
                        End Select
                    Loop

                    For h = 0 To UBound(Functions)
                        If TestString = Functions(h) Then
                            i += j 'jump exact to next character
                            TestString = Input(i)
                            Continue Do
                        End If
                    Next
                    SynErr = True
                    ErrPos = i
                    Exit Sub
            End Select
        Loop

        OpenParantNr = 0 : CloseParantNr = 0
        ' Counting starts at 5 so that the parentheses inside the y(x)= prefix are not counted
        ' against the body.
        For i = 5 To InpCount
            Select Case Input(i)
                Case "("
                    OpenParantNr += 1
                Case ")"
                    If CloseParantNr < OpenParantNr Then
                        CloseParantNr += 1
                    Else
                        SynErr = True
                        ErrPos = i
                        Exit Sub
                    End If
            End Select
        Next

        If (OpenParantNr <> CloseParantNr) Then
            SynErr = True
            ErrPos = InpCount
        End If
    End Sub

End Module
