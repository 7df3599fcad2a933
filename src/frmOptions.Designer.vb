Partial Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents tabOptions As System.Windows.Forms.TabControl
    Friend WithEvents tabColors As System.Windows.Forms.TabPage
    Friend WithEvents tabGraphic As System.Windows.Forms.TabPage
    Friend WithEvents grpColorIOWindow As System.Windows.Forms.GroupBox
    Friend WithEvents pnlIOBackColor As System.Windows.Forms.Panel
    Friend WithEvents pnlIOFontColor As System.Windows.Forms.Panel
    Friend WithEvents cmdIOBackColor As System.Windows.Forms.Button
    Friend WithEvents cmdIOFontColor As System.Windows.Forms.Button
    Friend WithEvents pnlGraphBackColor As System.Windows.Forms.Panel
    Friend WithEvents cmdGraphBackColor As System.Windows.Forms.Button
    Friend WithEvents pnlGraphTrace1Color As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphTrace2Color As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphTrace3Color As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphTrace4Color As System.Windows.Forms.Panel
    Friend WithEvents pnlGraphTrace5Color As System.Windows.Forms.Panel
    Friend WithEvents cmdGraphTrace2Color As System.Windows.Forms.Button
    Friend WithEvents cmdGraphTrace3Color As System.Windows.Forms.Button
    Friend WithEvents cmdGraphTrace4Color As System.Windows.Forms.Button
    Friend WithEvents cmdGraphTrace5Color As System.Windows.Forms.Button
    Friend WithEvents grpGraphScale As System.Windows.Forms.GroupBox
    Friend WithEvents txtMinX As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxX As System.Windows.Forms.TextBox
    Friend WithEvents txtMinY As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxY As System.Windows.Forms.TextBox
    Friend WithEvents chkGridlines As System.Windows.Forms.CheckBox
    Friend WithEvents chkLegend As System.Windows.Forms.CheckBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdReset As System.Windows.Forms.Button
    Friend WithEvents cldColor As System.Windows.Forms.ColorDialog
    Friend WithEvents cmdGraphTrace1Color As System.Windows.Forms.Button
    Friend WithEvents txtUnitY As System.Windows.Forms.TextBox
    Friend WithEvents txtUnitX As System.Windows.Forms.TextBox
    Friend WithEvents lblGraphTrace5 As System.Windows.Forms.Label
    Friend WithEvents lblGraphTrace4 As System.Windows.Forms.Label
    Friend WithEvents lblGraphTrace3 As System.Windows.Forms.Label
    Friend WithEvents lblGraphTrace2 As System.Windows.Forms.Label
    Friend WithEvents lblGraphTrace1 As System.Windows.Forms.Label
    Friend WithEvents lblGraphBackCol As System.Windows.Forms.Label
    Friend WithEvents lbIOFontCol As System.Windows.Forms.Label
    Friend WithEvents lblIOBackCol As System.Windows.Forms.Label
    Friend WithEvents lblUnitY As System.Windows.Forms.Label
    Friend WithEvents lblUnitX As System.Windows.Forms.Label
    Friend WithEvents lblMaxY As System.Windows.Forms.Label
    Friend WithEvents lblMinY As System.Windows.Forms.Label
    Friend WithEvents lblYAxis As System.Windows.Forms.Label
    Friend WithEvents lblMaxX As System.Windows.Forms.Label
    Friend WithEvents lblXAxis As System.Windows.Forms.Label
    Friend WithEvents lblMinX As System.Windows.Forms.Label
    Friend WithEvents lblLanguage As System.Windows.Forms.Label
    Friend WithEvents cmbLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents grpColorGraphic As System.Windows.Forms.GroupBox
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    'Das Formular überschreibt den Löschvorgang der Basisklasse, 
    'um Komponenten zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die nachfolgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.tabOptions = New System.Windows.Forms.TabControl
        Me.tabColors = New System.Windows.Forms.TabPage
        Me.grpColorGraphic = New System.Windows.Forms.GroupBox
        Me.cmdGraphTrace5Color = New System.Windows.Forms.Button
        Me.cmdGraphTrace4Color = New System.Windows.Forms.Button
        Me.cmdGraphTrace3Color = New System.Windows.Forms.Button
        Me.cmdGraphTrace2Color = New System.Windows.Forms.Button
        Me.cmdGraphTrace1Color = New System.Windows.Forms.Button
        Me.pnlGraphTrace5Color = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.pnlGraphTrace4Color = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.pnlGraphTrace3Color = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.pnlGraphTrace2Color = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.pnlGraphTrace1Color = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblGraphTrace5 = New System.Windows.Forms.Label
        Me.lblGraphTrace4 = New System.Windows.Forms.Label
        Me.lblGraphTrace3 = New System.Windows.Forms.Label
        Me.lblGraphTrace2 = New System.Windows.Forms.Label
        Me.lblGraphTrace1 = New System.Windows.Forms.Label
        Me.cmdGraphBackColor = New System.Windows.Forms.Button
        Me.pnlGraphBackColor = New System.Windows.Forms.Panel
        Me.lblGraphBackCol = New System.Windows.Forms.Label
        Me.grpColorIOWindow = New System.Windows.Forms.GroupBox
        Me.cmdIOFontColor = New System.Windows.Forms.Button
        Me.cmdIOBackColor = New System.Windows.Forms.Button
        Me.pnlIOFontColor = New System.Windows.Forms.Panel
        Me.pnlIOBackColor = New System.Windows.Forms.Panel
        Me.lbIOFontCol = New System.Windows.Forms.Label
        Me.lblIOBackCol = New System.Windows.Forms.Label
        Me.tabGraphic = New System.Windows.Forms.TabPage
        Me.chkLegend = New System.Windows.Forms.CheckBox
        Me.chkGridlines = New System.Windows.Forms.CheckBox
        Me.grpGraphScale = New System.Windows.Forms.GroupBox
        Me.txtUnitY = New System.Windows.Forms.TextBox
        Me.lblUnitY = New System.Windows.Forms.Label
        Me.txtUnitX = New System.Windows.Forms.TextBox
        Me.lblUnitX = New System.Windows.Forms.Label
        Me.txtMaxY = New System.Windows.Forms.TextBox
        Me.txtMinY = New System.Windows.Forms.TextBox
        Me.lblMaxY = New System.Windows.Forms.Label
        Me.lblMinY = New System.Windows.Forms.Label
        Me.lblYAxis = New System.Windows.Forms.Label
        Me.txtMaxX = New System.Windows.Forms.TextBox
        Me.lblMaxX = New System.Windows.Forms.Label
        Me.txtMinX = New System.Windows.Forms.TextBox
        Me.lblXAxis = New System.Windows.Forms.Label
        Me.lblMinX = New System.Windows.Forms.Label
        Me.tabGeneral = New System.Windows.Forms.TabPage
        Me.lblLanguage = New System.Windows.Forms.Label
        Me.cmbLanguage = New System.Windows.Forms.ComboBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdReset = New System.Windows.Forms.Button
        Me.cldColor = New System.Windows.Forms.ColorDialog
        Me.tabOptions.SuspendLayout()
        Me.tabColors.SuspendLayout()
        Me.grpColorGraphic.SuspendLayout()
        Me.pnlGraphTrace5Color.SuspendLayout()
        Me.pnlGraphTrace4Color.SuspendLayout()
        Me.pnlGraphTrace3Color.SuspendLayout()
        Me.pnlGraphTrace2Color.SuspendLayout()
        Me.pnlGraphTrace1Color.SuspendLayout()
        Me.grpColorIOWindow.SuspendLayout()
        Me.tabGraphic.SuspendLayout()
        Me.grpGraphScale.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabOptions
        '
        Me.tabOptions.Controls.Add(Me.tabColors)
        Me.tabOptions.Controls.Add(Me.tabGraphic)
        Me.tabOptions.Controls.Add(Me.tabGeneral)
        Me.tabOptions.Dock = System.Windows.Forms.DockStyle.Top
        Me.tabOptions.Location = New System.Drawing.Point(0, 0)
        Me.tabOptions.Name = "tabOptions"
        Me.tabOptions.SelectedIndex = 0
        Me.tabOptions.Size = New System.Drawing.Size(418, 296)
        Me.tabOptions.TabIndex = 0
        '
        'tabColors
        '
        Me.tabColors.Controls.Add(Me.grpColorGraphic)
        Me.tabColors.Controls.Add(Me.grpColorIOWindow)
        Me.tabColors.Location = New System.Drawing.Point(4, 22)
        Me.tabColors.Name = "tabColors"
        Me.tabColors.Size = New System.Drawing.Size(410, 270)
        Me.tabColors.TabIndex = 0
        Me.tabColors.Text = "Colors"
        '
        'grpColorGraphic
        '
        Me.grpColorGraphic.Controls.Add(Me.cmdGraphTrace5Color)
        Me.grpColorGraphic.Controls.Add(Me.cmdGraphTrace4Color)
        Me.grpColorGraphic.Controls.Add(Me.cmdGraphTrace3Color)
        Me.grpColorGraphic.Controls.Add(Me.cmdGraphTrace2Color)
        Me.grpColorGraphic.Controls.Add(Me.cmdGraphTrace1Color)
        Me.grpColorGraphic.Controls.Add(Me.pnlGraphTrace5Color)
        Me.grpColorGraphic.Controls.Add(Me.pnlGraphTrace4Color)
        Me.grpColorGraphic.Controls.Add(Me.pnlGraphTrace3Color)
        Me.grpColorGraphic.Controls.Add(Me.pnlGraphTrace2Color)
        Me.grpColorGraphic.Controls.Add(Me.pnlGraphTrace1Color)
        Me.grpColorGraphic.Controls.Add(Me.lblGraphTrace5)
        Me.grpColorGraphic.Controls.Add(Me.lblGraphTrace4)
        Me.grpColorGraphic.Controls.Add(Me.lblGraphTrace3)
        Me.grpColorGraphic.Controls.Add(Me.lblGraphTrace2)
        Me.grpColorGraphic.Controls.Add(Me.lblGraphTrace1)
        Me.grpColorGraphic.Controls.Add(Me.cmdGraphBackColor)
        Me.grpColorGraphic.Controls.Add(Me.pnlGraphBackColor)
        Me.grpColorGraphic.Controls.Add(Me.lblGraphBackCol)
        Me.grpColorGraphic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpColorGraphic.Location = New System.Drawing.Point(8, 128)
        Me.grpColorGraphic.Name = "grpColorGraphic"
        Me.grpColorGraphic.Size = New System.Drawing.Size(395, 128)
        Me.grpColorGraphic.TabIndex = 1
        Me.grpColorGraphic.TabStop = False
        Me.grpColorGraphic.Text = "Graphic Window"
        '
        'cmdGraphTrace5Color
        '
        Me.cmdGraphTrace5Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraphTrace5Color.Location = New System.Drawing.Point(344, 96)
        Me.cmdGraphTrace5Color.Name = "cmdGraphTrace5Color"
        Me.cmdGraphTrace5Color.Size = New System.Drawing.Size(32, 16)
        Me.cmdGraphTrace5Color.TabIndex = 20
        Me.cmdGraphTrace5Color.Text = "..."
        '
        'cmdGraphTrace4Color
        '
        Me.cmdGraphTrace4Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraphTrace4Color.Location = New System.Drawing.Point(344, 64)
        Me.cmdGraphTrace4Color.Name = "cmdGraphTrace4Color"
        Me.cmdGraphTrace4Color.Size = New System.Drawing.Size(32, 16)
        Me.cmdGraphTrace4Color.TabIndex = 19
        Me.cmdGraphTrace4Color.Text = "..."
        '
        'cmdGraphTrace3Color
        '
        Me.cmdGraphTrace3Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraphTrace3Color.Location = New System.Drawing.Point(344, 32)
        Me.cmdGraphTrace3Color.Name = "cmdGraphTrace3Color"
        Me.cmdGraphTrace3Color.Size = New System.Drawing.Size(32, 16)
        Me.cmdGraphTrace3Color.TabIndex = 18
        Me.cmdGraphTrace3Color.Text = "..."
        '
        'cmdGraphTrace2Color
        '
        Me.cmdGraphTrace2Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraphTrace2Color.Location = New System.Drawing.Point(168, 96)
        Me.cmdGraphTrace2Color.Name = "cmdGraphTrace2Color"
        Me.cmdGraphTrace2Color.Size = New System.Drawing.Size(32, 16)
        Me.cmdGraphTrace2Color.TabIndex = 17
        Me.cmdGraphTrace2Color.Text = "..."
        '
        'cmdGraphTrace1Color
        '
        Me.cmdGraphTrace1Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraphTrace1Color.Location = New System.Drawing.Point(168, 64)
        Me.cmdGraphTrace1Color.Name = "cmdGraphTrace1Color"
        Me.cmdGraphTrace1Color.Size = New System.Drawing.Size(32, 16)
        Me.cmdGraphTrace1Color.TabIndex = 16
        Me.cmdGraphTrace1Color.Text = "..."
        '
        'pnlGraphTrace5Color
        '
        Me.pnlGraphTrace5Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraphTrace5Color.Controls.Add(Me.Panel10)
        Me.pnlGraphTrace5Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGraphTrace5Color.Location = New System.Drawing.Point(296, 96)
        Me.pnlGraphTrace5Color.Name = "pnlGraphTrace5Color"
        Me.pnlGraphTrace5Color.Size = New System.Drawing.Size(32, 16)
        Me.pnlGraphTrace5Color.TabIndex = 15
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel10.Location = New System.Drawing.Point(-2, -2)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(32, 16)
        Me.Panel10.TabIndex = 4
        '
        'pnlGraphTrace4Color
        '
        Me.pnlGraphTrace4Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraphTrace4Color.Controls.Add(Me.Panel8)
        Me.pnlGraphTrace4Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGraphTrace4Color.Location = New System.Drawing.Point(296, 64)
        Me.pnlGraphTrace4Color.Name = "pnlGraphTrace4Color"
        Me.pnlGraphTrace4Color.Size = New System.Drawing.Size(32, 16)
        Me.pnlGraphTrace4Color.TabIndex = 14
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel8.Location = New System.Drawing.Point(-2, -2)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(32, 16)
        Me.Panel8.TabIndex = 4
        '
        'pnlGraphTrace3Color
        '
        Me.pnlGraphTrace3Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraphTrace3Color.Controls.Add(Me.Panel6)
        Me.pnlGraphTrace3Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGraphTrace3Color.Location = New System.Drawing.Point(296, 32)
        Me.pnlGraphTrace3Color.Name = "pnlGraphTrace3Color"
        Me.pnlGraphTrace3Color.Size = New System.Drawing.Size(32, 16)
        Me.pnlGraphTrace3Color.TabIndex = 13
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(-2, -2)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(32, 16)
        Me.Panel6.TabIndex = 4
        '
        'pnlGraphTrace2Color
        '
        Me.pnlGraphTrace2Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraphTrace2Color.Controls.Add(Me.Panel4)
        Me.pnlGraphTrace2Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGraphTrace2Color.Location = New System.Drawing.Point(120, 96)
        Me.pnlGraphTrace2Color.Name = "pnlGraphTrace2Color"
        Me.pnlGraphTrace2Color.Size = New System.Drawing.Size(32, 16)
        Me.pnlGraphTrace2Color.TabIndex = 12
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel4.Location = New System.Drawing.Point(-2, -2)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(32, 16)
        Me.Panel4.TabIndex = 4
        '
        'pnlGraphTrace1Color
        '
        Me.pnlGraphTrace1Color.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraphTrace1Color.Controls.Add(Me.Panel2)
        Me.pnlGraphTrace1Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGraphTrace1Color.Location = New System.Drawing.Point(120, 64)
        Me.pnlGraphTrace1Color.Name = "pnlGraphTrace1Color"
        Me.pnlGraphTrace1Color.Size = New System.Drawing.Size(32, 16)
        Me.pnlGraphTrace1Color.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(-2, -2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(32, 16)
        Me.Panel2.TabIndex = 4
        '
        'lblGraphTrace5
        '
        Me.lblGraphTrace5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphTrace5.Location = New System.Drawing.Point(232, 96)
        Me.lblGraphTrace5.Name = "lblGraphTrace5"
        Me.lblGraphTrace5.Size = New System.Drawing.Size(56, 16)
        Me.lblGraphTrace5.TabIndex = 10
        Me.lblGraphTrace5.Text = "Trace 5"
        '
        'lblGraphTrace4
        '
        Me.lblGraphTrace4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphTrace4.Location = New System.Drawing.Point(232, 64)
        Me.lblGraphTrace4.Name = "lblGraphTrace4"
        Me.lblGraphTrace4.Size = New System.Drawing.Size(56, 16)
        Me.lblGraphTrace4.TabIndex = 9
        Me.lblGraphTrace4.Text = "Trace 4"
        '
        'lblGraphTrace3
        '
        Me.lblGraphTrace3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphTrace3.Location = New System.Drawing.Point(232, 32)
        Me.lblGraphTrace3.Name = "lblGraphTrace3"
        Me.lblGraphTrace3.Size = New System.Drawing.Size(56, 16)
        Me.lblGraphTrace3.TabIndex = 8
        Me.lblGraphTrace3.Text = "Trace 3"
        '
        'lblGraphTrace2
        '
        Me.lblGraphTrace2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphTrace2.Location = New System.Drawing.Point(8, 96)
        Me.lblGraphTrace2.Name = "lblGraphTrace2"
        Me.lblGraphTrace2.Size = New System.Drawing.Size(56, 16)
        Me.lblGraphTrace2.TabIndex = 7
        Me.lblGraphTrace2.Text = "Trace 2"
        '
        'lblGraphTrace1
        '
        Me.lblGraphTrace1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphTrace1.Location = New System.Drawing.Point(8, 64)
        Me.lblGraphTrace1.Name = "lblGraphTrace1"
        Me.lblGraphTrace1.Size = New System.Drawing.Size(56, 16)
        Me.lblGraphTrace1.TabIndex = 6
        Me.lblGraphTrace1.Text = "Trace 1"
        '
        'cmdGraphBackColor
        '
        Me.cmdGraphBackColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGraphBackColor.Location = New System.Drawing.Point(168, 32)
        Me.cmdGraphBackColor.Name = "cmdGraphBackColor"
        Me.cmdGraphBackColor.Size = New System.Drawing.Size(32, 16)
        Me.cmdGraphBackColor.TabIndex = 5
        Me.cmdGraphBackColor.Text = "..."
        '
        'pnlGraphBackColor
        '
        Me.pnlGraphBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlGraphBackColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlGraphBackColor.Location = New System.Drawing.Point(120, 32)
        Me.pnlGraphBackColor.Name = "pnlGraphBackColor"
        Me.pnlGraphBackColor.Size = New System.Drawing.Size(32, 16)
        Me.pnlGraphBackColor.TabIndex = 3
        '
        'lblGraphBackCol
        '
        Me.lblGraphBackCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGraphBackCol.Location = New System.Drawing.Point(8, 32)
        Me.lblGraphBackCol.Name = "lblGraphBackCol"
        Me.lblGraphBackCol.Size = New System.Drawing.Size(96, 16)
        Me.lblGraphBackCol.TabIndex = 1
        Me.lblGraphBackCol.Text = "Backgroundcolor"
        '
        'grpColorIOWindow
        '
        Me.grpColorIOWindow.Controls.Add(Me.cmdIOFontColor)
        Me.grpColorIOWindow.Controls.Add(Me.cmdIOBackColor)
        Me.grpColorIOWindow.Controls.Add(Me.pnlIOFontColor)
        Me.grpColorIOWindow.Controls.Add(Me.pnlIOBackColor)
        Me.grpColorIOWindow.Controls.Add(Me.lbIOFontCol)
        Me.grpColorIOWindow.Controls.Add(Me.lblIOBackCol)
        Me.grpColorIOWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpColorIOWindow.Location = New System.Drawing.Point(8, 16)
        Me.grpColorIOWindow.Name = "grpColorIOWindow"
        Me.grpColorIOWindow.Size = New System.Drawing.Size(395, 96)
        Me.grpColorIOWindow.TabIndex = 0
        Me.grpColorIOWindow.TabStop = False
        Me.grpColorIOWindow.Text = "Input / Output Window"
        '
        'cmdIOFontColor
        '
        Me.cmdIOFontColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIOFontColor.Location = New System.Drawing.Point(168, 64)
        Me.cmdIOFontColor.Name = "cmdIOFontColor"
        Me.cmdIOFontColor.Size = New System.Drawing.Size(32, 16)
        Me.cmdIOFontColor.TabIndex = 5
        Me.cmdIOFontColor.Text = "..."
        '
        'cmdIOBackColor
        '
        Me.cmdIOBackColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIOBackColor.Location = New System.Drawing.Point(168, 32)
        Me.cmdIOBackColor.Name = "cmdIOBackColor"
        Me.cmdIOBackColor.Size = New System.Drawing.Size(32, 16)
        Me.cmdIOBackColor.TabIndex = 4
        Me.cmdIOBackColor.Text = "..."
        '
        'pnlIOFontColor
        '
        Me.pnlIOFontColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlIOFontColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIOFontColor.Location = New System.Drawing.Point(120, 64)
        Me.pnlIOFontColor.Name = "pnlIOFontColor"
        Me.pnlIOFontColor.Size = New System.Drawing.Size(32, 16)
        Me.pnlIOFontColor.TabIndex = 3
        '
        'pnlIOBackColor
        '
        Me.pnlIOBackColor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlIOBackColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlIOBackColor.Location = New System.Drawing.Point(120, 32)
        Me.pnlIOBackColor.Name = "pnlIOBackColor"
        Me.pnlIOBackColor.Size = New System.Drawing.Size(32, 16)
        Me.pnlIOBackColor.TabIndex = 2
        '
        'lbIOFontCol
        '
        Me.lbIOFontCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbIOFontCol.Location = New System.Drawing.Point(8, 64)
        Me.lbIOFontCol.Name = "lbIOFontCol"
        Me.lbIOFontCol.Size = New System.Drawing.Size(80, 16)
        Me.lbIOFontCol.TabIndex = 1
        Me.lbIOFontCol.Text = "Fontcolor"
        '
        'lblIOBackCol
        '
        Me.lblIOBackCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIOBackCol.Location = New System.Drawing.Point(8, 32)
        Me.lblIOBackCol.Name = "lblIOBackCol"
        Me.lblIOBackCol.Size = New System.Drawing.Size(96, 16)
        Me.lblIOBackCol.TabIndex = 0
        Me.lblIOBackCol.Text = "Backgroundcolor"
        '
        'tabGraphic
        '
        Me.tabGraphic.Controls.Add(Me.chkLegend)
        Me.tabGraphic.Controls.Add(Me.chkGridlines)
        Me.tabGraphic.Controls.Add(Me.grpGraphScale)
        Me.tabGraphic.Location = New System.Drawing.Point(4, 22)
        Me.tabGraphic.Name = "tabGraphic"
        Me.tabGraphic.Size = New System.Drawing.Size(410, 270)
        Me.tabGraphic.TabIndex = 1
        Me.tabGraphic.Text = "Graphic Options"
        '
        'chkLegend
        '
        Me.chkLegend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLegend.Location = New System.Drawing.Point(16, 224)
        Me.chkLegend.Name = "chkLegend"
        Me.chkLegend.Size = New System.Drawing.Size(256, 24)
        Me.chkLegend.TabIndex = 7
        Me.chkLegend.Text = "Show Legend"
        '
        'chkGridlines
        '
        Me.chkGridlines.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGridlines.Location = New System.Drawing.Point(16, 192)
        Me.chkGridlines.Name = "chkGridlines"
        Me.chkGridlines.Size = New System.Drawing.Size(256, 24)
        Me.chkGridlines.TabIndex = 6
        Me.chkGridlines.Text = "Show Gridlines"
        '
        'grpGraphScale
        '
        Me.grpGraphScale.Controls.Add(Me.txtUnitY)
        Me.grpGraphScale.Controls.Add(Me.lblUnitY)
        Me.grpGraphScale.Controls.Add(Me.txtUnitX)
        Me.grpGraphScale.Controls.Add(Me.lblUnitX)
        Me.grpGraphScale.Controls.Add(Me.txtMaxY)
        Me.grpGraphScale.Controls.Add(Me.txtMinY)
        Me.grpGraphScale.Controls.Add(Me.lblMaxY)
        Me.grpGraphScale.Controls.Add(Me.lblMinY)
        Me.grpGraphScale.Controls.Add(Me.lblYAxis)
        Me.grpGraphScale.Controls.Add(Me.txtMaxX)
        Me.grpGraphScale.Controls.Add(Me.lblMaxX)
        Me.grpGraphScale.Controls.Add(Me.txtMinX)
        Me.grpGraphScale.Controls.Add(Me.lblXAxis)
        Me.grpGraphScale.Controls.Add(Me.lblMinX)
        Me.grpGraphScale.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGraphScale.Location = New System.Drawing.Point(8, 8)
        Me.grpGraphScale.Name = "grpGraphScale"
        Me.grpGraphScale.Size = New System.Drawing.Size(395, 160)
        Me.grpGraphScale.TabIndex = 7
        Me.grpGraphScale.TabStop = False
        Me.grpGraphScale.Text = "Scale"
        '
        'txtUnitY
        '
        Me.txtUnitY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitY.Location = New System.Drawing.Point(288, 120)
        Me.txtUnitY.Name = "txtUnitY"
        Me.txtUnitY.Size = New System.Drawing.Size(48, 20)
        Me.txtUnitY.TabIndex = 5
        '
        'lblUnitY
        '
        Me.lblUnitY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitY.Location = New System.Drawing.Point(216, 120)
        Me.lblUnitY.Name = "lblUnitY"
        Me.lblUnitY.Size = New System.Drawing.Size(56, 16)
        Me.lblUnitY.TabIndex = 17
        Me.lblUnitY.Text = "Unit"
        '
        'txtUnitX
        '
        Me.txtUnitX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUnitX.Location = New System.Drawing.Point(80, 120)
        Me.txtUnitX.Name = "txtUnitX"
        Me.txtUnitX.Size = New System.Drawing.Size(48, 20)
        Me.txtUnitX.TabIndex = 2
        '
        'lblUnitX
        '
        Me.lblUnitX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUnitX.Location = New System.Drawing.Point(8, 120)
        Me.lblUnitX.Name = "lblUnitX"
        Me.lblUnitX.Size = New System.Drawing.Size(56, 16)
        Me.lblUnitX.TabIndex = 13
        Me.lblUnitX.Text = "Unit"
        '
        'txtMaxY
        '
        Me.txtMaxY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxY.Location = New System.Drawing.Point(288, 88)
        Me.txtMaxY.Name = "txtMaxY"
        Me.txtMaxY.Size = New System.Drawing.Size(48, 20)
        Me.txtMaxY.TabIndex = 4
        '
        'txtMinY
        '
        Me.txtMinY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinY.Location = New System.Drawing.Point(288, 56)
        Me.txtMinY.Name = "txtMinY"
        Me.txtMinY.Size = New System.Drawing.Size(48, 20)
        Me.txtMinY.TabIndex = 3
        '
        'lblMaxY
        '
        Me.lblMaxY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxY.Location = New System.Drawing.Point(216, 88)
        Me.lblMaxY.Name = "lblMaxY"
        Me.lblMaxY.Size = New System.Drawing.Size(56, 16)
        Me.lblMaxY.TabIndex = 10
        Me.lblMaxY.Text = "Maximum"
        '
        'lblMinY
        '
        Me.lblMinY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinY.Location = New System.Drawing.Point(216, 56)
        Me.lblMinY.Name = "lblMinY"
        Me.lblMinY.Size = New System.Drawing.Size(56, 16)
        Me.lblMinY.TabIndex = 9
        Me.lblMinY.Text = "Minimum"
        '
        'lblYAxis
        '
        Me.lblYAxis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYAxis.Location = New System.Drawing.Point(216, 24)
        Me.lblYAxis.Name = "lblYAxis"
        Me.lblYAxis.Size = New System.Drawing.Size(49, 16)
        Me.lblYAxis.TabIndex = 8
        Me.lblYAxis.Text = "Y-Axis"
        '
        'txtMaxX
        '
        Me.txtMaxX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaxX.Location = New System.Drawing.Point(80, 88)
        Me.txtMaxX.Name = "txtMaxX"
        Me.txtMaxX.Size = New System.Drawing.Size(48, 20)
        Me.txtMaxX.TabIndex = 1
        '
        'lblMaxX
        '
        Me.lblMaxX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxX.Location = New System.Drawing.Point(8, 88)
        Me.lblMaxX.Name = "lblMaxX"
        Me.lblMaxX.Size = New System.Drawing.Size(56, 16)
        Me.lblMaxX.TabIndex = 6
        Me.lblMaxX.Text = "Maximum"
        '
        'txtMinX
        '
        Me.txtMinX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMinX.Location = New System.Drawing.Point(80, 56)
        Me.txtMinX.Name = "txtMinX"
        Me.txtMinX.Size = New System.Drawing.Size(48, 20)
        Me.txtMinX.TabIndex = 0
        '
        'lblXAxis
        '
        Me.lblXAxis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblXAxis.Location = New System.Drawing.Point(8, 24)
        Me.lblXAxis.Name = "lblXAxis"
        Me.lblXAxis.Size = New System.Drawing.Size(56, 16)
        Me.lblXAxis.TabIndex = 4
        Me.lblXAxis.Text = "X-Axis"
        '
        'lblMinX
        '
        Me.lblMinX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMinX.Location = New System.Drawing.Point(8, 56)
        Me.lblMinX.Name = "lblMinX"
        Me.lblMinX.Size = New System.Drawing.Size(56, 16)
        Me.lblMinX.TabIndex = 3
        Me.lblMinX.Text = "Minimum"
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.lblLanguage)
        Me.tabGeneral.Controls.Add(Me.cmbLanguage)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 22)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Size = New System.Drawing.Size(410, 270)
        Me.tabGeneral.TabIndex = 2
        Me.tabGeneral.Text = "General"
        '
        'lblLanguage
        '
        Me.lblLanguage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLanguage.Location = New System.Drawing.Point(16, 32)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Size = New System.Drawing.Size(64, 23)
        Me.lblLanguage.TabIndex = 1
        Me.lblLanguage.Text = "Language"
        '
        'cmbLanguage
        '
        Me.cmbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLanguage.Location = New System.Drawing.Point(112, 30)
        Me.cmbLanguage.Name = "cmbLanguage"
        Me.cmbLanguage.Size = New System.Drawing.Size(136, 21)
        Me.cmbLanguage.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(336, 304)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(72, 24)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "&OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(256, 304)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 24)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "&Cancel"
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(176, 304)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(72, 24)
        Me.cmdReset.TabIndex = 3
        Me.cmdReset.Text = "&Reset"
        '
        'cldColor
        '
        Me.cldColor.AllowFullOpen = False
        Me.cldColor.Color = System.Drawing.Color.White
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(418, 336)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.tabOptions)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmOptions"
        Me.Text = "Options"
        Me.tabOptions.ResumeLayout(False)
        Me.tabColors.ResumeLayout(False)
        Me.grpColorGraphic.ResumeLayout(False)
        Me.pnlGraphTrace5Color.ResumeLayout(False)
        Me.pnlGraphTrace4Color.ResumeLayout(False)
        Me.pnlGraphTrace3Color.ResumeLayout(False)
        Me.pnlGraphTrace2Color.ResumeLayout(False)
        Me.pnlGraphTrace1Color.ResumeLayout(False)
        Me.grpColorIOWindow.ResumeLayout(False)
        Me.tabGraphic.ResumeLayout(False)
        Me.grpGraphScale.ResumeLayout(False)
        Me.grpGraphScale.PerformLayout()
        Me.tabGeneral.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
