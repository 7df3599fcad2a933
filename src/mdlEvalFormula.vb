''' <summary>
''' Evaluates an arithmetic formula given as an array of one-character strings ending in an empty
''' element, and returns a Double plus a flag for math errors. Evaluate_Formula first groups the
''' characters into tokens. It then keeps replacing the innermost bracket pair with its value,
''' computed by Eval_FormPart, and finally evaluates the bracket-free remainder the same way.
''' Eval_FormPart makes successive passes that read VecInp and rebuild Vec_Operatoren, and
''' Vector_Copy carries each output back in as the next input. The pass order sets precedence:
''' constants and functions, degrees, powers, signs, multiplication and division, then addition and
''' subtraction.
''' </summary>
Module mdlEvalFormula

    '*****************************************************************
    ' Konstanten für den Formel-Interpreter
    '*****************************************************************
    Const PI As Double = 3.1415926535898

    '*****************************************************************
    'Euler           : e^
    '*****************************************************************

    Public Sub Evaluate_Formula(ByVal Input() As String, ByVal InpCount As Integer, ByRef Result As Double, ByRef MathErr As Boolean)
        ' Input must hold one character per element and end with an empty element, which stops the
        ' number lookahead. Each name must be followed by "(" unless it ends in "I". Result holds
        ' each bracket value before it holds the final answer.
        Dim Position As Integer
        'Phase 1
        'In Eingabevektor nach Klammern suchen und Inhalt
        'auswerten
        '##################################################################
        Dim Temp() As String

        ' Taken from the current culture, so the tokenizer accepts the same decimal separator that
        ' CStr and CDbl use later.
        Dim Ninfo As System.Globalization.NumberFormatInfo = System.Globalization.NumberFormatInfo.CurrentInfo
        Dim v As Integer
        Dim w As Integer
        Dim x As Integer

        v = 0
        w = 0
        Dim Charkette As String

        Charkette = Input(v)
        Do Until Charkette = ""
            Select Case Charkette
                Case "(", ")", "+", "-", "*", "/", "^", "°"
                    ' Temp is always sized one slot beyond the last token. That unset slot is
                    ' Nothing, which VB compares equal to "", so it ends the list for the later Do
                    ' Until loops.
                    ReDim Preserve Temp(w + 1)
                    Temp(w) = Charkette
                    v = v + 1
                    w = w + 1
                    Charkette = Input(v)
                ' String range test: an element from "0" to "9" starts a number, e.g.
                ' "1","2",".","5" become the single token "12.5" when the separator is ".".
                Case "0" To "9", Ninfo.NumberDecimalSeparator
                    x = 1
                    Do
                        If "0" <= Input(v + x) And Input(v + x) <= "9" Or Input(v + x) = Ninfo.NumberDecimalSeparator Then
                            Charkette = Charkette & Input(v + x)
                            x = x + 1
                        Else
                            Exit Do
                        End If
                    Loop
                    ReDim Preserve Temp(w + 1)
                    Temp(w) = Charkette
                    w = w + 1
                    ' x counts the characters consumed, so v lands on the first element after the
                    ' number.
                    v = v + (x)
                    Charkette = Input(v)
                ' Letters are gathered into a name until the next element is "(" (left for its own
                ' token) or "I" (taken into the name): "s","i","n","(" gives "sin", and "P","I"
                ' gives "PI".
                Case Else
                    x = 1
                    Do
                        If Input(v + x) = "(" Then
                            Exit Do
                        ElseIf Input(v + x) = "I" Then
                            Charkette = Charkette & Input(v + x)
                            x = x + 1
                            Exit Do
                        Else
                            Charkette = Charkette & Input(v + x)
                            x = x + 1
                        End If
                    Loop
                    ReDim Preserve Temp(w + 1)
                    Temp(w) = Charkette
                    w = w + 1
                    v = v + x
                    Charkette = Input(v)
            End Select
        Loop

        '#######################################################################


        'Auswertung des Formelvektors

        Dim lk_klammer, rk_klammer, T As Integer
        Dim Vec_1() As String

        ' Each round removes one bracket pair, and the loop ends once no "(" remains.
        Do                  'Schleife: Solange Klammern vorhanden
            'Klammern vorhanden
            v = 0           'Start Loop
            lk_klammer = -1 'Startwert setzen, erste Linke Klammer
            rk_klammer = -1 'Startwert setzen, erste Rechten Klammer
            ' Stopping at the first ")" while lk_klammer keeps the last "(" seen before it picks
            ' an innermost pair, one with no brackets inside.
            Do Until Temp(v) = ""
                Select Case Temp(v)                    'Suche Klammern
                    Case "("    'Linke Klammer
                        lk_klammer = v
                        v = v + 1
                    Case ")"    'Rechte Klammer
                        'Exit Loop wenn rechte Klammer gefunden
                        rk_klammer = v
                        Exit Do
                    Case Else
                        v = v + 1
                End Select
            Loop

            'Wenn Klammer da ist sind -1 dies wird abgefragt.
            If lk_klammer > -1 Then      'Wenn linke Klammer vorhanden
                'Auswertung der Klammer
                'Auswerten der Klammerformel
                Position = lk_klammer + 1
                ' T counts the tokens strictly between the brackets; for 2 * ( 3 + 4 ) the pair
                ' sits at 2 and 6, so T = 3 and Vec_1 becomes 3 + 4 plus a terminator.
                T = rk_klammer - lk_klammer - 1
                ReDim Vec_1(T)
                v = 0
                Do While v <= (T - 1)
                    Vec_1(v) = Temp(Position + v)
                    v = v + 1
                Loop
                Vec_1(T) = ""
                'Klammerausdruck wird an Funktion weitergegeben
                Eval_FormPart(Vec_1, Result, MathErr)
                ' MathErr is only ever set to True in this module, so a caller must pass False;
                ' otherwise evaluation stops after the first bracket.
                If MathErr Then Exit Sub
                'Anschließend wird aus dem Ergebnis zur weiteren Auswertung wieder
                'ein String
                'Aufruf von String in Vector Tauschen
                Vector_Copy(Temp, Vec_1)

                ' The "(" slot takes the value, so the example becomes 2 * 7. A function name just
                ' before the bracket, such as sin, stays in Temp and is applied to this value when
                ' the enclosing list is evaluated.
                Temp(lk_klammer) = CStr(Result) 'Einsetzen des Klammerergebnisses

                'Verschieben der Vektorenelemente
                v = 1
                ' Moves the tokens after ")" up behind the inserted value, overwriting the bracket
                ' contents.
                Do Until Vec_1(rk_klammer + v) = ""
                    ReDim Preserve Temp(lk_klammer + v)
                    Temp(lk_klammer + v) = Vec_1(rk_klammer + v)
                    v = v + 1
                Loop
                ' The final ReDim trims Temp, so no old tokens remain after the new terminator.
                ReDim Preserve Temp(lk_klammer + v)
                Temp(lk_klammer + v) = ""

            Else
                'Wenn keine Klammer mehr gefunden wird
                Exit Do
            End If
        Loop
        ' With no brackets left, the whole remaining list is evaluated and its value is the final
        ' Result.
        Eval_FormPart(Temp, Result, MathErr)
    End Sub


    ''' <summary>
    ''' Evaluates a bracket-free token list ending in "". A binary operator and its right operand
    ''' are folded into the last output element Vec_Operatoren(z - 1), so operators within one pass
    ''' are applied left to right.
    ''' </summary>
    Public Sub Eval_FormPart(ByVal VecInp() As String, ByRef Result As Double, ByRef MathErr As Boolean)
        Dim Form_Part As String
        'Phase 2
        'Je nach Art der restlichen Eingaben
        'Berechnen der Funktionen
        '###########################################################
        Dim Vec_Operatoren() As String
        Dim v As Integer
        Dim z As Integer

        ' Gives Vec_Operatoren a starting value; the pass below overwrites it from index 0 and the
        ' trim after the loop drops the rest.
        Vector_Copy(VecInp, Vec_Operatoren)

        v = 0
        z = 0
        Do Until VecInp(v) = ""
            Select Case VecInp(v)
                ' Constants and functions are resolved first, and a function takes the single
                ' token after it as its argument. After bracket replacement, sin(x)^2 therefore
                ' squares the sine.
                Case "PI"
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(PI)
                    v = v + 1
                    z = z + 1
                Case "sqrt"
                    ' A negative root is reported through MathErr instead of being evaluated.
                    If CDbl(VecInp(v + 1)) < 0 Then
                        MathErr = True
                        Exit Sub
                    End If
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(System.Math.Sqrt(CDbl(VecInp(v + 1))))		'Wurzel Funktion
                    v = v + 2
                    z = z + 1
                Case "sin"
                    ReDim Preserve Vec_Operatoren(z)
                    ' Math.Sin, Math.Cos and Math.Tan take radians, and ° is handled in a later
                    ' pass. So sin(30°) converts inside the bracket, while sin(30)° would convert
                    ' the sine.
                    Vec_Operatoren(z) = CStr(System.Math.Sin(CDbl(VecInp(v + 1))))
                    'nächstes Element des Vektors VecInp
                    v = v + 2
                    z = z + 1
                Case "cos"
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(System.Math.Cos(CDbl(VecInp(v + 1))))
                    v = v + 2
                    z = z + 1
                Case "tan"
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(System.Math.Tan(CDbl(VecInp(v + 1))))
                    v = v + 2
                    z = z + 1
                Case "arsin"
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(System.Math.Asin(CDbl(VecInp(v + 1))))
                    v = v + 2
                    z = z + 1
                Case "arcos"
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(System.Math.Acos(CDbl(VecInp(v + 1))))
                    v = v + 2
                    z = z + 1
                Case "artan"
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(System.Math.Atan(CDbl(VecInp(v + 1))))
                    v = v + 2
                    z = z + 1
                ' "e" collects the "^" after it because the name loop stops only at the following
                ' "(", giving the token "e^".
                Case "e^"
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(System.Math.Exp(CDbl(VecInp(v + 1))))
                    v = v + 2
                    z = z + 1
                Case "ln"
                    ' A zero or negative argument is reported as a math error, not evaluated.
                    If CDbl(VecInp(v + 1)) <= 0 Then
                        MathErr = True
                        Exit Sub
                    End If

                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(Math.Log(CDbl(VecInp(v + 1))))
                    v = v + 2
                    z = z + 1

                ' Numbers, operators and ° pass through unchanged.
                Case Else	'Sonst Element unverändert in den Vektor übernehmen
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = VecInp(v)
                    v = v + 1
                    z = z + 1
            End Select
        Loop

        ' Each function shrinks the list by one token, so trimming to z and writing the terminator
        ' drops the leftover slots from the initial copy.
        ReDim Preserve Vec_Operatoren(z)
        Vec_Operatoren(z) = ""

        'Phase 3
        'Restliche Funktionen
        '#################################################################################################
        'Die restlichen Rechenoperationen 
        '********************************************************************************************
        Vector_Copy(Vec_Operatoren, VecInp)
        v = 0
        z = 0
        Do Until VecInp(v) = ""
            Form_Part = VecInp(v)
            ' ° is postfix: it turns the preceding output value from degrees into radians, e.g.
            ' 180 ° becomes PI, and the marker itself is dropped.
            If Form_Part = "°" Then
                Vec_Operatoren(z - 1) = CStr(CDbl(Vec_Operatoren(z - 1)) * PI / 180)
                v = v + 1
            Else
                ReDim Preserve Vec_Operatoren(z)
                Vec_Operatoren(z) = VecInp(v)
                v = v + 1
                z = z + 1
            End If
        Loop

        ReDim Preserve Vec_Operatoren(z)
        Vec_Operatoren(z) = ""

        Vector_Copy(Vec_Operatoren, VecInp)
        v = 0
        z = 0
        Do Until VecInp(v) = ""
            Form_Part = VecInp(v)
            If Form_Part = "^" Then
                ' Powers are folded left to right: 2^3^2 gives (2^3)^2 = 64.
                ' A "-" right after "^" belongs to the exponent: 2^-3 gives 0.125.
                If VecInp(v + 1) = "-" Then
                    VecInp(v + 2) = CStr(-CDbl(VecInp(v + 2)))
                    v = v + 1
                End If
                ' Vec_Operatoren(z - 1) is a string that VB converts for ^. Powers are applied
                ' before signs are resolved, so - 2 ^ 2 gives -4.
                Vec_Operatoren(z - 1) = CStr(Vec_Operatoren(z - 1) ^ CDbl(VecInp(v + 1)))
                v = v + 2
            Else
                ReDim Preserve Vec_Operatoren(z)
                Vec_Operatoren(z) = VecInp(v)
                v = v + 1
                z = z + 1

            End If
        Loop

        ReDim Preserve Vec_Operatoren(z)
        Vec_Operatoren(z) = ""
        Vector_Copy(Vec_Operatoren, VecInp)
        v = 0
        z = 0

        Do Until VecInp(v) = ""
            ' Sign pass: each "-" either stays a subtraction or is merged into the number after
            ' it.
            If VecInp(v) = "-" Then
                ' A leading minus negates the first operand, e.g. - 4 becomes -4.
                If v = 0 Then
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = CStr(-1 * CDbl(VecInp(v + 1)))
                    v = v + 2
                    z = z + 1
                ElseIf IsNumeric(VecInp(v - 1)) Then
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = VecInp(v)
                    v = v + 1
                    z = z + 1
                Else
                    ' After another operator it joins the next number: 3 * - 2 becomes 3 * -2, and
                    ' 3 - - 2 becomes 3 - -2, which gives 5.
                    ReDim Preserve Vec_Operatoren(z)
                    ' A negative operand is negated numerically, so a double sign such as - -2
                    ' becomes 2 rather than the text "--2".
                    If CDbl(VecInp(v + 1)) >= 0 Then
                        Vec_Operatoren(z) = "-" & VecInp(v + 1)
                    Else : Vec_Operatoren(z) = CStr(-1 * CDbl(VecInp(v + 1)))
                    End If

                    v = v + 2
                    z = z + 1
                End If
            Else
                ReDim Preserve Vec_Operatoren(z)
                Vec_Operatoren(z) = VecInp(v)
                v = v + 1
                z = z + 1

            End If
        Loop
        ReDim Preserve Vec_Operatoren(z)
        Vec_Operatoren(z) = ""
        Vector_Copy(Vec_Operatoren, VecInp)
        v = 0
        z = 0

        Do Until VecInp(v) = ""
            Form_Part = VecInp(v)
            Select Case Form_Part
                ' Multiplication and division fold left to right, e.g. 8 / 2 * 4 gives 16.
                Case "*"
                    Vec_Operatoren(z - 1) = CStr(CDbl(Vec_Operatoren(z - 1)) * CDbl(VecInp(v + 1)))
                    v = v + 2
                Case "/"
                    ' A zero divisor is reported through MathErr instead of being divided.
                    If CDbl(VecInp(v + 1)) = 0 Then
                        MathErr = True
                        Exit Sub
                    End If
                    Vec_Operatoren(z - 1) = CStr(CDbl(Vec_Operatoren(z - 1)) / CDbl(VecInp(v + 1)))
                    v = v + 2
                Case Else
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = VecInp(v)
                    v = v + 1
                    z = z + 1

            End Select
        Loop
        ReDim Preserve Vec_Operatoren(z)
        Vec_Operatoren(z) = ""
        Vector_Copy(Vec_Operatoren, VecInp)
        v = 0
        z = 0
        ' In the last pass every remaining "-" is binary, e.g. 10 - 3 + 2 gives 9.
        Do Until VecInp(v) = ""
            Select Case VecInp(v)
                Case "+"
                    Vec_Operatoren(z - 1) = CStr(CDbl(Vec_Operatoren(z - 1)) + CDbl(VecInp(v + 1)))
                    v = v + 2
                Case "-"
                    Vec_Operatoren(z - 1) = CStr(CDbl(Vec_Operatoren(z - 1)) - CDbl(VecInp(v + 1)))
                    v = v + 2
                Case Else
                    ReDim Preserve Vec_Operatoren(z)
                    Vec_Operatoren(z) = VecInp(v)
                    v = v + 1
                    z = z + 1

            End Select
        Loop

        ReDim Preserve Vec_Operatoren(z)
        Vec_Operatoren(z) = ""
        Vector_Copy(Vec_Operatoren, VecInp)

        ' Once every operator has been folded, the single remaining value sits at index 0.
        Result = CDbl(Vec_Operatoren(0))

    End Sub

    ''' <summary>
    ''' Copies Source up to its first "" or Nothing into Target, sized to fit exactly, and adds a
    ''' closing "". Source must contain such a terminator.
    ''' </summary>
    Public Sub Vector_Copy(ByVal Source() As String, ByRef Target() As String)
        Dim T As Integer
        T = 0
        Do While Source(T) <> ""
            ReDim Preserve Target(T)
            Target(T) = Source(T)
            T = T + 1
        Loop
        ' This also shrinks Target when it was longer, so stale tokens from an earlier pass never
        ' follow the terminator.
        ReDim Preserve Target(T)
        Target(T) = ""
    End Sub

End Module
