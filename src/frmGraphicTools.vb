''' <summary>
''' Localizes the captions of a small dialog where the user picks a function from a list and chooses
''' roots or extrema mode. Compute stays disabled until a list item is selected. Clicking it resets
''' the shared RootX/RootY and ExtremaX/ExtremaY arrays, passes the selected item's text to
''' ComputeRoots or Compute_Extremas, and then closes the form.
''' </summary>
Public Class frmGraphicTools
    Private Sub frmGraphicTools_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case StandardSettings.Language
            Case "English"
                Me.Text = "Graphic Tools"
                rdbRoots.Text = "Roots"
                rdbExtremas.Text = "Extremas"
                lblSelFunct.Text = "Select function..."
                cmdCompute.Text = "&Compute"
            Case "Deutsch"
                Me.Text = "Grafik Werkzeuge"
                rdbRoots.Text = "Nullstellen"
                rdbExtremas.Text = "Extremwerte"
                lblSelFunct.Text = "Funktion wählen..."
                cmdCompute.Text = "&Berechnen"
            ' Any other language keeps the captions set in the designer.
            Case Else
        End Select
        rdbRoots.Checked = True
        ' Disabled here so the SelectedItem reads in cmdCompute_Click are not reached before a
        ' selection exists.
        cmdCompute.Enabled = False
    End Sub
    Private Sub lstFunctions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstFunctions.SelectedIndexChanged
        ' Only enables the button; nothing here disables it again.
        If lstFunctions.SelectedIndex > -1 Then cmdCompute.Enabled = True
    End Sub
    Private Sub cmdCompute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCompute.Click
        ' Each result array is shrunk to one NaN element, so values from an earlier run are not
        ' left behind for the mode that is not computed.
        ReDim RootX(0)
        ReDim RootY(0)
        RootX(0) = Single.NaN
        RootY(0) = Single.NaN
        ReDim ExtremaX(0)
        ReDim ExtremaY(0)
        ExtremaX(0) = Single.NaN
        ExtremaY(0) = Single.NaN
        Dim strFunction As String
        If rdbRoots.Checked Then
            strFunction = lstFunctions.SelectedItem.ToString
            ComputeRoots(strFunction)

        ElseIf rdbExtremas.Checked Then
            strFunction = lstFunctions.SelectedItem.ToString
            Compute_Extremas(strFunction)
        End If
        ' The dialog closes after the chosen computation has returned.
        Me.Close()
    End Sub
End Class
