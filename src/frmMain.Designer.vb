<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents cmdCalculate As System.Windows.Forms.Button
    Friend WithEvents lstResults As System.Windows.Forms.ListBox
    Friend WithEvents chkFunctions As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdDraw As System.Windows.Forms.Button
    Friend WithEvents cmdGraphicTools As System.Windows.Forms.Button
    Friend WithEvents cmdOptions As System.Windows.Forms.Button
    Friend WithEvents picGraphic As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.cmdCalculate = New System.Windows.Forms.Button
        Me.lstResults = New System.Windows.Forms.ListBox
        Me.chkFunctions = New System.Windows.Forms.CheckedListBox
        Me.cmdDraw = New System.Windows.Forms.Button
        Me.cmdGraphicTools = New System.Windows.Forms.Button
        Me.cmdOptions = New System.Windows.Forms.Button
        Me.picGraphic = New System.Windows.Forms.PictureBox
        CType(Me.picGraphic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(8, 8)
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(248, 20)
        Me.txtInput.TabIndex = 0
        '
        'cmdCalculate
        '
        Me.cmdCalculate.Location = New System.Drawing.Point(264, 7)
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.Size = New System.Drawing.Size(40, 22)
        Me.cmdCalculate.TabIndex = 1
        Me.cmdCalculate.Text = "="
        '
        'lstResults
        '
        Me.lstResults.Location = New System.Drawing.Point(8, 36)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.Size = New System.Drawing.Size(296, 290)
        Me.lstResults.TabIndex = 2
        '
        'chkFunctions
        '
        Me.chkFunctions.Location = New System.Drawing.Point(8, 336)
        Me.chkFunctions.Name = "chkFunctions"
        Me.chkFunctions.Size = New System.Drawing.Size(296, 124)
        Me.chkFunctions.TabIndex = 3
        '
        'cmdDraw
        '
        Me.cmdDraw.Location = New System.Drawing.Point(8, 476)
        Me.cmdDraw.Name = "cmdDraw"
        Me.cmdDraw.Size = New System.Drawing.Size(80, 24)
        Me.cmdDraw.TabIndex = 4
        Me.cmdDraw.Text = "&Draw"
        '
        'cmdGraphicTools
        '
        Me.cmdGraphicTools.Location = New System.Drawing.Point(92, 476)
        Me.cmdGraphicTools.Name = "cmdGraphicTools"
        Me.cmdGraphicTools.Size = New System.Drawing.Size(128, 24)
        Me.cmdGraphicTools.TabIndex = 5
        Me.cmdGraphicTools.Text = "&Graphic Tools"
        '
        'cmdOptions
        '
        Me.cmdOptions.Location = New System.Drawing.Point(224, 476)
        Me.cmdOptions.Name = "cmdOptions"
        Me.cmdOptions.Size = New System.Drawing.Size(80, 24)
        Me.cmdOptions.TabIndex = 6
        Me.cmdOptions.Text = "&Options"
        '
        'picGraphic
        '
        Me.picGraphic.Location = New System.Drawing.Point(312, 8)
        Me.picGraphic.Name = "picGraphic"
        Me.picGraphic.Size = New System.Drawing.Size(700, 500)
        Me.picGraphic.TabIndex = 7
        Me.picGraphic.TabStop = False
        '
        'frmMain
        '
        Me.AcceptButton = Me.cmdCalculate
        Me.ClientSize = New System.Drawing.Size(1020, 516)
        Me.Controls.Add(Me.picGraphic)
        Me.Controls.Add(Me.cmdOptions)
        Me.Controls.Add(Me.cmdGraphicTools)
        Me.Controls.Add(Me.cmdDraw)
        Me.Controls.Add(Me.chkFunctions)
        Me.Controls.Add(Me.lstResults)
        Me.Controls.Add(Me.cmdCalculate)
        Me.Controls.Add(Me.txtInput)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "SciCa 3.0"
        CType(Me.picGraphic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
