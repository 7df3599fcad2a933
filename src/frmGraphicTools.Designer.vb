<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGraphicTools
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

    Friend WithEvents grpGraficFunctions As System.Windows.Forms.GroupBox
    Friend WithEvents cmdCompute As System.Windows.Forms.Button
    Friend WithEvents rdbRoots As System.Windows.Forms.RadioButton
    Friend WithEvents rdbExtremas As System.Windows.Forms.RadioButton
    Friend WithEvents lstFunctions As System.Windows.Forms.ListBox
    Friend WithEvents lblSelFunct As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmGraphicTools))
        Me.grpGraficFunctions = New System.Windows.Forms.GroupBox
        Me.rdbExtremas = New System.Windows.Forms.RadioButton
        Me.rdbRoots = New System.Windows.Forms.RadioButton
        Me.cmdCompute = New System.Windows.Forms.Button
        Me.lstFunctions = New System.Windows.Forms.ListBox
        Me.lblSelFunct = New System.Windows.Forms.Label
        Me.grpGraficFunctions.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpGraficFunctions
        '
        Me.grpGraficFunctions.Controls.Add(Me.rdbExtremas)
        Me.grpGraficFunctions.Controls.Add(Me.rdbRoots)
        Me.grpGraficFunctions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGraficFunctions.Location = New System.Drawing.Point(8, 16)
        Me.grpGraficFunctions.Name = "grpGraficFunctions"
        Me.grpGraficFunctions.Size = New System.Drawing.Size(232, 80)
        Me.grpGraficFunctions.TabIndex = 0
        Me.grpGraficFunctions.TabStop = False
        '
        'rdbExtremas
        '
        Me.rdbExtremas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbExtremas.Location = New System.Drawing.Point(16, 48)
        Me.rdbExtremas.Name = "rdbExtremas"
        Me.rdbExtremas.Size = New System.Drawing.Size(96, 16)
        Me.rdbExtremas.TabIndex = 1
        Me.rdbExtremas.Text = "Extremas"
        '
        'rdbRoots
        '
        Me.rdbRoots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdbRoots.Location = New System.Drawing.Point(16, 24)
        Me.rdbRoots.Name = "rdbRoots"
        Me.rdbRoots.Size = New System.Drawing.Size(152, 16)
        Me.rdbRoots.TabIndex = 0
        Me.rdbRoots.Text = "Roots"
        '
        'cmdCompute
        '
        Me.cmdCompute.Location = New System.Drawing.Point(144, 230)
        Me.cmdCompute.Name = "cmdCompute"
        Me.cmdCompute.Size = New System.Drawing.Size(96, 24)
        Me.cmdCompute.TabIndex = 3
        Me.cmdCompute.Text = "&Compute"
        '
        'lstFunctions
        '
        Me.lstFunctions.Location = New System.Drawing.Point(8, 144)
        Me.lstFunctions.Name = "lstFunctions"
        Me.lstFunctions.Size = New System.Drawing.Size(232, 69)
        Me.lstFunctions.TabIndex = 2
        '
        'lblSelFunct
        '
        Me.lblSelFunct.Location = New System.Drawing.Point(8, 120)
        Me.lblSelFunct.Name = "lblSelFunct"
        Me.lblSelFunct.Size = New System.Drawing.Size(100, 16)
        Me.lblSelFunct.TabIndex = 3
        Me.lblSelFunct.Text = "Select function..."
        '
        'frmGraphicTools
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(250, 265)
        Me.Controls.Add(Me.lblSelFunct)
        Me.Controls.Add(Me.lstFunctions)
        Me.Controls.Add(Me.cmdCompute)
        Me.Controls.Add(Me.grpGraficFunctions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGraphicTools"
        Me.Text = "Graphic Tools"
        Me.TopMost = True
        Me.grpGraficFunctions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
