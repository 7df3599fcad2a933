' Runs the options dialog, which edits the shared mdlFileInOut.StandardSettings: colors, axis
' scale values, gridline and legend switches, and language. On load the current settings are
' copied into the controls, and the captions are set in the chosen language. Edits stay only in
' the controls, in panel colors, text box texts and check states, until OK is confirmed and both
' minimum-below-maximum checks pass. Only then is everything written back at once. Each scale text
' box passes through Contr_TextBox_Number on every change, is set to "0" on losing focus if it is
' not numeric, and passes focus on when Enter is pressed.
Option Explicit On

Imports System.Windows.Forms

''' <summary>
''' The form keeps no fields of its own; the controls themselves hold the pending values between
''' Reset and OK.
''' </summary>
Public Class frmOptions

    Public Sub New()
        ' InitializeComponent creates every control used below, so no handler may run before it.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ' ----------------------------------
    ' --- Form Methods
    ' ----------------------------------
    '
    ' --- Initiation after loading the form
    '
    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '
        ' --- Reset all settingboxes
        '
        Call Me.cmdReset_Click(sender, e)
        '
        ' --- Set languagedependent form elements
        '
        Select Case mdlFileInOut.StandardSettings.Language
            ' These strings must match the entries put into cmbLanguage in cmdReset_Click exactly,
            ' because that combo's text is what gets saved as Language.
            Case "English"
                Me.Text = "Options"
                Me.cmdReset.Text = "&Reset"
                Me.cmdCancel.Text = "&Cancel"
                Me.cmdOK.Text = "&OK"
                Me.tabColors.Text = "Colors"
                Me.grpColorIOWindow.Text = "Input / Output Window"
                Me.lblIOBackCol.Text = "Backgroundcolor"
                Me.lbIOFontCol.Text = "Fontcolor"
                Me.grpColorGraphic.Text = "Graphic Window"
                Me.lblGraphBackCol.Text = "Backgroundcolor"
                Me.lblGraphTrace1.Text = "Trace 1"
                Me.lblGraphTrace2.Text = "Trace 2"
                Me.lblGraphTrace3.Text = "Trace 3"
                Me.lblGraphTrace4.Text = "Trace 4"
                Me.lblGraphTrace5.Text = "Trace 5"
                Me.tabGraphic.Text = "Graphic Options"
                Me.grpGraphScale.Text = "Scale"
                Me.lblXAxis.Text = "X-Axis"
                Me.lblYAxis.Text = "Y-Axis"
                Me.lblMinX.Text = "Minimum"
                Me.lblMinY.Text = "Minimum"
                Me.lblMaxX.Text = "Maximum"
                Me.lblMaxY.Text = "Maximum"
                Me.lblUnitX.Text = "Unit"
                Me.lblUnitY.Text = "Unit"
                Me.chkGridlines.Text = "Show Gridlines"
                Me.chkLegend.Text = "Show Legend"
                Me.tabGeneral.Text = "General"
                Me.lblLanguage.Text = "Language"
            Case "Deutsch"
                Me.Text = "Optionen"
                Me.cmdReset.Text = "&Reset"
                Me.cmdCancel.Text = "&Abbrechen"
                Me.cmdOK.Text = "&OK"
                Me.tabColors.Text = "Farben"
                Me.grpColorIOWindow.Text = "Eingabe / Ausgabe Fenster"
                Me.lblIOBackCol.Text = "Hintergrundfarbe"
                Me.lbIOFontCol.Text = "Schriftfarbe"
                Me.grpColorGraphic.Text = "Grafik Fenster"
                Me.lblGraphBackCol.Text = "Hintergrundfarbe"
                Me.lblGraphTrace1.Text = "Spur 1"
                Me.lblGraphTrace2.Text = "Spur 2"
                Me.lblGraphTrace3.Text = "Spur 3"
                Me.lblGraphTrace4.Text = "Spur 4"
                Me.lblGraphTrace5.Text = "Spur 5"
                Me.tabGraphic.Text = "Grafik Optionen"
                Me.grpGraphScale.Text = "Skalierung"
                Me.lblXAxis.Text = "X-Achse"
                Me.lblYAxis.Text = "Y-Achse"
                Me.lblMinX.Text = "Minimum"
                Me.lblMinY.Text = "Minimum"
                Me.lblMaxX.Text = "Maximum"
                Me.lblMaxY.Text = "Maximum"
                Me.lblUnitX.Text = "Schritt"
                Me.lblUnitY.Text = "Schritt"
                Me.chkGridlines.Text = "Gitternetzlinien anzeigen"
                Me.chkLegend.Text = "Legende anzeigen"
                Me.tabGeneral.Text = "Generell"
                Me.lblLanguage.Text = "Sprache"
            ' Any other language value sets no captions, so the texts from the designer stay.
            Case Else
        End Select
    End Sub
    '
    ' --- Resetting all settings to their current values
    '
    Private Sub cmdReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReset.Click
        '
        ' --- Reset colors
        '
        Me.pnlIOBackColor.BackColor = mdlFileInOut.StandardSettings.IOBackColor
        ' Each panel's BackColor holds the pending color; the color buttons change it and
        ' cmdOK_Click copies it back, so the panel is the only storage for an unsaved color.
        Me.pnlIOFontColor.BackColor = mdlFileInOut.StandardSettings.IOFontColor
        Me.pnlGraphBackColor.BackColor = mdlFileInOut.StandardSettings.GraphBackColor
        Me.pnlGraphTrace1Color.BackColor = mdlFileInOut.StandardSettings.GraphTrace1Color
        Me.pnlGraphTrace2Color.BackColor = mdlFileInOut.StandardSettings.GraphTrace2Color
        Me.pnlGraphTrace3Color.BackColor = mdlFileInOut.StandardSettings.GraphTrace3Color
        Me.pnlGraphTrace4Color.BackColor = mdlFileInOut.StandardSettings.GraphTrace4Color
        Me.pnlGraphTrace5Color.BackColor = mdlFileInOut.StandardSettings.GraphTrace5Color
        '
        ' --- Reset graphoptions
        '
        Me.txtMinX.Text = mdlFileInOut.StandardSettings.MinimumX
        ' Setting Text raises TextChanged, so each value also passes Contr_TextBox_Number; "-5"
        ' survives because the minus sign is in first position.
        Me.txtMinY.Text = mdlFileInOut.StandardSettings.MinimumY
        Me.txtMaxX.Text = mdlFileInOut.StandardSettings.MaximumX
        Me.txtMaxY.Text = mdlFileInOut.StandardSettings.MaximumY
        Me.txtUnitX.Text = mdlFileInOut.StandardSettings.UnitX
        Me.txtUnitY.Text = mdlFileInOut.StandardSettings.UnitY
        ' Loading the checkboxes here also lets Reset undo unsaved toggles, because this method is
        ' the click handler of the Reset button as well as the first step of Load.
        Me.chkGridlines.Checked = mdlFileInOut.StandardSettings.Gridlines
        Me.chkLegend.Checked = mdlFileInOut.StandardSettings.Legend
        '
        ' --- Reset general options
        '
        Me.cmbLanguage.Items.Clear()
        ' The list is cleared first so repeated Reset clicks do not pile up duplicate entries;
        ' each placeholder 1 is added and then overwritten, leaving index 0 as "English" and index
        ' 1 as "Deutsch".
        Me.cmbLanguage.Items.Add(1)
        Me.cmbLanguage.Items.Item(0) = "English"
        Me.cmbLanguage.Items.Add(1)
        Me.cmbLanguage.Items.Item(1) = "Deutsch"
        ' The saved language is shown through Text, and cmdOK_Click saves the combo's Text back,
        ' so whatever this box holds at OK becomes the language used by every Select Case in this
        ' form.
        Me.cmbLanguage.Text = mdlFileInOut.StandardSettings.Language
    End Sub
    '
    ' --- Canceling the actual workprocess
    '
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing has been written to StandardSettings at this point, so closing throws away all
        ' edits made in the dialog.
        Me.Close()
    End Sub
    '
    ' --- Handling settings if okay is clicked
    '
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '
        ' --- Save changes in settings?
        '
        Dim Result As MsgBoxResult
        '
        Select Case mdlFileInOut.StandardSettings.Language
            ' With a language other than the two handled, no question is shown and Result keeps
            ' its default value, which is not Yes, so pressing OK leaves the dialog open and saves
            ' nothing.
            Case "English"
                Result = MsgBox("Do you want to save changes in settings?", MsgBoxStyle.YesNo, mdlFileInOut.MsgTitle)
            Case "Deutsch"
                Result = MsgBox("Wollen Sie die Änderungen der Grundeinstellungen speichern?", MsgBoxStyle.YesNo, mdlFileInOut.MsgTitle)
            Case Else
        End Select
        '
        If Result = MsgBoxResult.Yes Then
            '
            ' --- Check if X-Min is smaller than X-Max
            '
            If CType(Me.txtMinX.Text, Single) >= CType(Me.txtMaxX.Text, Single) Then
                '
                Select Case mdlFileInOut.StandardSettings.Language
                    ' Equal values are rejected too, since the test is >=; for example Min 10 and
                    ' Max 10 stop the save just as Min 12 and Max 10 do.
                    Case "English"
                        MsgBox("Minimum value must be smaller than maximum value!", MsgBoxStyle.OkOnly, mdlFileInOut.MsgTitle)
                    Case "Deutsch"
                        MsgBox("Der Minimumwert muss kleiner sein als das Maximum!", MsgBoxStyle.OkOnly, mdlFileInOut.MsgTitle)
                    Case Else
                End Select
                '
                Me.tabOptions.SelectedIndex = 1
                Me.txtMinX.Focus()
                Me.txtMinX.SelectAll()
                '
                Exit Sub
            End If
            '
            ' --- Check if Y-Min is smaller than Y-Max
            '
            If CType(Me.txtMinY.Text, Single) >= CType(Me.txtMaxY.Text, Single) Then
                '
                Select Case mdlFileInOut.StandardSettings.Language
                    ' This is the same message as for the X axis; only the box focused afterwards
                    ' differs.
                    Case "English"
                        MsgBox("Minimum value must be smaller than maximum value!", MsgBoxStyle.OkOnly, mdlFileInOut.MsgTitle)
                    Case "Deutsch"
                        MsgBox("Der Minimumwert muss kleiner sein als das Maximum!", MsgBoxStyle.OkOnly, mdlFileInOut.MsgTitle)
                    Case Else
                End Select
                '
                Me.tabOptions.SelectedIndex = 1
                Me.txtMinY.Focus()
                Me.txtMinY.SelectAll()
                '
                Exit Sub
            End If
            '
            ' --- Save colors
            '
            mdlFileInOut.StandardSettings.IOBackColor = Me.pnlIOBackColor.BackColor
            ' Both range checks come before any write, so a rejected save leaves StandardSettings
            ' exactly as it was; to add more validation, put it above this block.
            mdlFileInOut.StandardSettings.IOFontColor = Me.pnlIOFontColor.BackColor
            mdlFileInOut.StandardSettings.GraphBackColor = Me.pnlGraphBackColor.BackColor
            mdlFileInOut.StandardSettings.GraphTrace1Color = Me.pnlGraphTrace1Color.BackColor
            mdlFileInOut.StandardSettings.GraphTrace2Color = Me.pnlGraphTrace2Color.BackColor
            mdlFileInOut.StandardSettings.GraphTrace3Color = Me.pnlGraphTrace3Color.BackColor
            mdlFileInOut.StandardSettings.GraphTrace4Color = Me.pnlGraphTrace4Color.BackColor
            mdlFileInOut.StandardSettings.GraphTrace5Color = Me.pnlGraphTrace5Color.BackColor
            '
            ' --- Save graphoptions
            '
            mdlFileInOut.StandardSettings.MinimumX = Me.txtMinX.Text
            ' The text is stored as typed, already filtered to digits, at most one point and an
            ' optional leading minus. The CType conversions above assume LostFocus has replaced
            ' any non-numeric leftover with "0".
            mdlFileInOut.StandardSettings.MinimumY = Me.txtMinY.Text
            mdlFileInOut.StandardSettings.MaximumX = Me.txtMaxX.Text
            mdlFileInOut.StandardSettings.MaximumY = Me.txtMaxY.Text
            mdlFileInOut.StandardSettings.UnitX = Me.txtUnitX.Text
            mdlFileInOut.StandardSettings.UnitY = Me.txtUnitY.Text
            mdlFileInOut.StandardSettings.Gridlines = Me.chkGridlines.Checked
            mdlFileInOut.StandardSettings.Legend = Me.chkLegend.Checked
            '
            ' --- Save general settings
            '
            mdlFileInOut.StandardSettings.Language = Me.cmbLanguage.Text
            '
            ' --- Close after saving
            '
            Me.Close()
        Else
            ' Answering No keeps the form open with all edits intact, so the user can go on
            ' editing or press Cancel.
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the iobackground color
    '
    Private Sub cmdIOBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIOBackColor.Click
        ' The dialog is preloaded with the panel's color, so it opens on the current choice.
        ' Cancel leaves the panel as it was, and OK replaces it; the settings themselves change
        ' only in cmdOK_Click.
        Me.cldColor.Color = Me.pnlIOBackColor.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlIOBackColor.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the iofont color
    '
    Private Sub cmdIOFontColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIOFontColor.Click
        ' This follows the same pattern as the I/O background, using the one shared cldColor
        ' instance for the font color panel.
        Me.cldColor.Color = Me.pnlIOFontColor.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlIOFontColor.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the graphbackground color
    '
    Private Sub cmdGraphBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphBackColor.Click
        ' The same pattern applies to the graph background panel.
        Me.cldColor.Color = Me.pnlGraphBackColor.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlGraphBackColor.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the graphtrace1 color
    '
    Private Sub cmdGraphTrace1Color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphTrace1Color.Click
        ' The same pattern holds for each trace panel; the five trace handlers differ only in the
        ' panel they read and write.
        Me.cldColor.Color = Me.pnlGraphTrace1Color.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlGraphTrace1Color.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the graphtrace2 color
    '
    Private Sub cmdGraphTrace2Color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphTrace2Color.Click
        ' The same pattern is used for the second trace panel.
        Me.cldColor.Color = Me.pnlGraphTrace2Color.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlGraphTrace2Color.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the graphtrace3 color
    '
    Private Sub cmdGraphTrace3Color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphTrace3Color.Click
        ' The same pattern is used for the third trace panel.
        Me.cldColor.Color = Me.pnlGraphTrace3Color.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlGraphTrace3Color.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the graphtrace4 color
    '
    Private Sub cmdGraphTrace4Color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphTrace4Color.Click
        ' The same pattern is used for the fourth trace panel.
        Me.cldColor.Color = Me.pnlGraphTrace4Color.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlGraphTrace4Color.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Changing the graphtrace5 color
    '
    Private Sub cmdGraphTrace5Color_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGraphTrace5Color.Click
        ' The same pattern is used for the fifth trace panel.
        Me.cldColor.Color = Me.pnlGraphTrace5Color.BackColor
        If Me.cldColor.ShowDialog = DialogResult.OK Then
            Me.pnlGraphTrace5Color.BackColor = Me.cldColor.Color
        Else
            Exit Sub
        End If
    End Sub
    '
    ' --- Checking X-Min for inputs and change
    '
    Private Sub txtMinX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinX.TextChanged
        ' This runs on every change, including text set from code such as Reset or LostFocus, so
        ' stored settings pass through the same filter as typed input.
        Me.Contr_TextBox_Number(Me.txtMinX)
    End Sub
    '
    ' --- If X-Min textbox holds no number on losing focus, set value to zero
    '
    Private Sub txtMinX_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinX.LostFocus
        ' Writing "0" raises TextChanged again and passes the filter. This keeps the box from
        ' being left empty, or with a lone "-" or ".", when OK converts it to Single.
        If Not IsNumeric(Me.txtMinX.Text) Then Me.txtMinX.Text = "0"
    End Sub
    '
    ' --- If enter pressed in X-Min textbox jump to X-Max textbox
    '
    Private Sub txtMinX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinX.KeyPress
        ' Enter moves focus in a fixed chain: MinX, MaxX, UnitX, MinY, MaxY, UnitY, then the OK
        ' button. Changing one target changes the tab-like order the user sees.
        If e.KeyChar = ChrW(Keys.Enter) Then Me.txtMaxX.Focus()
    End Sub
    '
    ' --- Checking Y-Min for inputs and change
    '
    Private Sub txtMinY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinY.TextChanged
        ' Same filter as for X-Min; the minus sign is allowed here because the name is not a unit
        ' box.
        Me.Contr_TextBox_Number(Me.txtMinY)
    End Sub
    '
    ' --- If Y-Min textbox holds no number on losing focus, set value to zero
    '
    Private Sub txtMinY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMinY.LostFocus
        ' Leaving the box empty or with only "." or "-" turns it into "0", so the Single
        ' conversion in cmdOK_Click gets a number.
        If Not IsNumeric(Me.txtMinY.Text) Then Me.txtMinY.Text = "0"
    End Sub
    '
    ' --- If enter pressed in Y-Min textbox jump to Y-Max textbox
    '
    Private Sub txtMinY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinY.KeyPress
        ' This is the second link of the Enter chain for the Y axis.
        If e.KeyChar = ChrW(Keys.Enter) Then Me.txtMaxY.Focus()
    End Sub
    '
    ' --- Checking X-Max for inputs and change
    '
    Private Sub txtMaxX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxX.TextChanged
        ' The filter allows a leading minus here, so a negative maximum such as "-1" is kept.
        Me.Contr_TextBox_Number(Me.txtMaxX)
    End Sub
    '
    ' --- If X-Max textbox holds no number on losing focus, set value to zero
    '
    Private Sub txtMaxX_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxX.LostFocus
        ' This uses the same fallback to "0" as the other scale boxes.
        If Not IsNumeric(Me.txtMaxX.Text) Then Me.txtMaxX.Text = "0"
    End Sub
    '
    ' --- If enter pressed in X-Max textbox jump to X-Unit textbox
    '
    Private Sub txtMaxX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxX.KeyPress
        ' Enter here goes to the X unit box before the Y values.
        If e.KeyChar = ChrW(Keys.Enter) Then Me.txtUnitX.Focus()
    End Sub
    '
    ' --- Checking Y-Max for inputs and change
    '
    Private Sub txtMaxY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxY.TextChanged
        ' The maximum on the Y axis is filtered like the other non-unit boxes.
        Me.Contr_TextBox_Number(Me.txtMaxY)
    End Sub
    '
    ' --- If Y-Max textbox holds no number on losing focus, set value to zero
    '
    Private Sub txtMaxY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaxY.LostFocus
        ' A "0" written here may fail the Min < Max check on OK if the Y minimum is positive.
        If Not IsNumeric(Me.txtMaxY.Text) Then Me.txtMaxY.Text = "0"
    End Sub
    '
    ' --- If enter pressed in Y-Max textbox jump to Y-Unit textbox
    '
    Private Sub txtMaxY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxY.KeyPress
        ' Enter here goes to the Y unit box, the last text box in the chain.
        If e.KeyChar = ChrW(Keys.Enter) Then Me.txtUnitY.Focus()
    End Sub
    '
    ' --- Checking X-Unit for inputs and change
    '
    Private Sub txtUnitX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnitX.TextChanged
        ' In this box the filter removes every minus sign, so a unit can never be negative.
        Me.Contr_TextBox_Number(Me.txtUnitX)
    End Sub
    '
    ' --- If X-Unit textbox holds no number on losing focus, set value to zero
    '
    Private Sub txtUnitX_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnitX.LostFocus
        ' A unit left blank becomes "0"; nothing in this form rejects a zero unit.
        If Not IsNumeric(Me.txtUnitX.Text) Then Me.txtUnitX.Text = "0"
    End Sub
    '
    ' --- If enter pressed in X-Unit textbox jump to Y-Min textbox
    '
    Private Sub txtUnitX_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnitX.KeyPress
        ' Enter here moves from the X group to the start of the Y group.
        If e.KeyChar = ChrW(Keys.Enter) Then Me.txtMinY.Focus()
    End Sub
    '
    ' --- Checking Y-Unit for inputs and change
    '
    Private Sub txtUnitY_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnitY.TextChanged
        ' The Y unit gets the same no-minus filtering as the X unit.
        Me.Contr_TextBox_Number(Me.txtUnitY)
    End Sub
    '
    ' --- If Y-Unit textbox holds no number on losing focus, set value to zero
    '
    Private Sub txtUnitY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUnitY.LostFocus
        ' This uses the same zero fallback as the X unit.
        If Not IsNumeric(Me.txtUnitY.Text) Then Me.txtUnitY.Text = "0"
    End Sub
    '
    ' --- If enter pressed in Y-Unit textbox jump to OK button
    '
    Private Sub txtUnitY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUnitY.KeyPress
        ' Enter in the last box moves to OK, so the keyboard user can then confirm with a further
        ' key press.
        If e.KeyChar = ChrW(Keys.Enter) Then Me.cmdOK.Focus()
    End Sub
    ' 
    ' --- Checks a textbox for errors in input and prevents non-suitable input
    '
    Public Sub Contr_TextBox_Number(ByRef InputText As System.Windows.Forms.TextBox)
        ' --- Loading variables
        '
        Dim StringToTest As String
        ' FlagPoint records whether a decimal point has already been kept, so only the first one
        ' survives.
        Dim FlagPoint As Boolean
        ' CharCounter moves forward only past kept characters; after a removal the next character
        ' shifts into the same index and is tested next.
        Dim CharCounter As Integer
        Dim SelectPosition As Integer
        ' The caret position is saved so it can be put back after characters are removed. Every
        ' removal moves it back one place, for example typing "1a" with the caret at 2 leaves "1"
        ' with the caret at 1.
        SelectPosition = InputText.SelectionStart()
        ' --- Checking the text was changed
        '
        If InputText.Text <> "" And SelectPosition > -1 Then
            '
            CharCounter = 0
            FlagPoint = False
            '
            Do While CharCounter < InputText.TextLength
                '
                StringToTest = InputText.Text.Substring(CharCounter, 1)
                Select Case StringToTest
                    ' Digits are always kept.
                    Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        CharCounter += 1
                    Case "."
                        ' For example "1.2.3" becomes "1.23": the second point is removed and the
                        ' third character is tested again at the same index.
                        If FlagPoint = False Then
                            CharCounter += 1
                            FlagPoint = True
                        Else
                            ' Setting Text raises TextChanged, which calls this method again on
                            ' the shortened text. The inner call cleans the rest, so the outer
                            ' loop then finds only allowed characters.
                            InputText.Text = InputText.Text.Remove(CharCounter, 1)
                            SelectPosition -= 1
                        End If
                    Case "-"
                        ' - sign is not allowed in the X-Unit and Y-Unit textboxes,
                        ' in all others only as the first char
                        '
                        Select Case InputText.Name
                            ' The box is identified by comparing Name strings, so renaming the
                            ' unit boxes in the designer keeps this working, as long as the names
                            ' stay distinct from the others.
                            Case Me.txtUnitX.Name, Me.txtUnitY.Name
                                InputText.Text = InputText.Text.Remove(CharCounter, 1)
                                SelectPosition -= 1
                            Case Else
                                ' --- Only allowed at first position
                                If CharCounter = 0 Then
                                    CharCounter += 1
                                Else
                                    InputText.Text = InputText.Text.Remove(CharCounter, 1)
                                    SelectPosition -= 1
                                End If
                        End Select
                    ' Letters, spaces and commas are all dropped; a comma typed as a decimal
                    ' separator disappears, so "1,5" becomes "15".
                    Case Else
                        '
                        ' --- Deleting all not suitable chars
                        '
                        InputText.Text = InputText.Text.Remove(CharCounter, 1)
                        SelectPosition -= 1
                End Select
            Loop
            ' The repeated decrements can push the position below zero, for example two removals
            ' with the caret at 1 give -1. A TextBox does not accept a negative SelectionStart, so
            ' it is clamped first.
            If SelectPosition < 0 Then SelectPosition = 0
            InputText.SelectionStart = SelectPosition
        End If
    End Sub

End Class
