' Keeps the program's shared state and saves it as plain text files in a folder under the user's
' documents folder. It declares the settings record and the arrays that the plotting routines fill
' with roots and extrema. It then reads and writes the settings, the result list and the function
' list, one value or item per line. Create_Ordner has to run before any of these, because a read
' handles only a missing file, not a missing folder. Settings fall back to built-in defaults when
' their file is absent, while results and functions are appended to the lists passed in.
Imports System.Drawing.Drawing2D

Module mdlFileInOut

#Region "Declarations (Structures, Variables, Constants)"

    ''' <summary>
    ''' Shared by the read and write routines below and by ComputeRoots and Compute_Extremas, which
    ''' convert MinimumX and MaximumX with CSng.
    ''' </summary>
    Public StandardSettings As Settings

    ''' <summary>
    ''' ComputeRoots fills these with ReDim Preserve from index 0, and only when it finds a
    ''' crossing. They start as one NaN element, which means none.
    ''' </summary>
    Public RootX() As Single = {Single.NaN}
    Public RootY() As Single = {Single.NaN}
    Public ExtremaX() As Single = {Single.NaN}
    Public ExtremaY() As Single = {Single.NaN}
    ''' <summary>
    ''' Parallel to ExtremaX and ExtremaY; it starts as one Nothing element, and Compute_Extremas
    ''' sets each filled entry to "Max" or "Min".
    ''' </summary>
    Public ExtremaTyp(0) As String

    ''' <summary>
    ''' The trailing backslash lets the routines below append a bare file name such as "Results.sc".
    ''' </summary>
    Public HomePfad             As String = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\SciCa\"
    Public LinkToDocumentationMainPath As String = "http://www.scica.example/"

    Public MsgTitle As String = "SciCa 3.0"

    ''' <summary>
    ''' Axis limits and units are kept as text because they go to and from the file unchanged, so
    ''' each must parse as a number wherever a caller converts it. The order of the fields here is
    ''' irrelevant; the file order is fixed by the read and write routines.
    ''' </summary>
    Public Structure Settings
        Dim IOBackColor                         As Color
        Dim IOFontColor                         As Color
        Dim GraphBackColor                      As Color
        Dim GraphTrace1Color                    As Color
        Dim GraphTrace2Color                    As Color
        Dim GraphTrace3Color                    As Color
        Dim GraphTrace4Color                    As Color
        Dim GraphTrace5Color                    As Color
        Dim MinimumX                            As String
        Dim MaximumX                            As String
        Dim MinimumY                            As String
        Dim MaximumY                            As String
        Dim UnitX                               As String
        Dim UnitY                               As String
        Dim Gridlines                           As Boolean
        Dim Legend                              As Boolean
        Dim Language                            As String
        Dim View                                As String
    End Structure

#End Region

#Region "Subroutines and Functions"

    Public Sub Create_Ordner()
        ' CreateDirectory also creates any missing parent folders, and the check makes a repeat
        ' call do nothing.
        If Not IO.Directory.Exists(HomePfad) Then IO.Directory.CreateDirectory(HomePfad)
    End Sub

#Region "ReadIn/Write StandardSettings"

    Public Sub ReadIn_StandardSettings()
        Dim FilName     As String = HomePfad & "StandardSettings.sc"

        ' The file holds 18 lines in a fixed order: eight colours in HTML form, then MaximumX,
        ' MaximumY, MinimumX, MinimumY, UnitX, UnitY, Gridlines, Legend, Language and View.
        ' Write_StandardSettings must keep the same order line for line, or the values land in the
        ' wrong fields.
        Try

            Dim objReader   As New IO.FileStream(FilName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sReader     As New IO.StreamReader(objReader)

            StandardSettings.IOBackColor = ColorTranslator.FromHtml(sReader.ReadLine)
            StandardSettings.IOFontColor = ColorTranslator.FromHtml(sReader.ReadLine)
            StandardSettings.GraphBackColor = ColorTranslator.FromHtml(sReader.ReadLine)
            StandardSettings.GraphTrace1Color = ColorTranslator.FromHtml(sReader.ReadLine)
            StandardSettings.GraphTrace2Color = ColorTranslator.FromHtml(sReader.ReadLine)
            StandardSettings.GraphTrace3Color = ColorTranslator.FromHtml(sReader.ReadLine)
            StandardSettings.GraphTrace4Color = ColorTranslator.FromHtml(sReader.ReadLine)
            StandardSettings.GraphTrace5Color = ColorTranslator.FromHtml(sReader.ReadLine)

            ' Maxima come before minima here, the same order in which Write_StandardSettings
            ' writes them.
            StandardSettings.MaximumX = sReader.ReadLine
            StandardSettings.MaximumY = sReader.ReadLine
            StandardSettings.MinimumX = sReader.ReadLine
            StandardSettings.MinimumY = sReader.ReadLine

            StandardSettings.UnitX = sReader.ReadLine
            StandardSettings.UnitY = sReader.ReadLine

            ' CBool parses the "True" or "False" text that CStr produces in
            ' Write_StandardSettings.
            StandardSettings.Gridlines = CBool(sReader.ReadLine)
            StandardSettings.Legend = CBool(sReader.ReadLine)

            StandardSettings.Language = sReader.ReadLine()
            StandardSettings.View = sReader.ReadLine()

            sReader.Close()

        Catch e As IO.FileNotFoundException

            ' Only a missing file leads here; other failures still propagate, such as a missing
            ' folder, unreadable colour text or an invalid Boolean. The defaults give an x range
            ' of -5 to 5, which the plotting routines split into 5000 steps of 0.002.
            StandardSettings.IOBackColor = Color.White
            StandardSettings.IOFontColor = Color.Black

            StandardSettings.GraphBackColor = Color.White
            StandardSettings.GraphTrace1Color = Color.Red
            StandardSettings.GraphTrace2Color = Color.Yellow
            StandardSettings.GraphTrace3Color = Color.Blue
            StandardSettings.GraphTrace4Color = Color.Green
            StandardSettings.GraphTrace5Color = Color.Violet

            StandardSettings.MaximumX = "5"
            StandardSettings.MaximumY = "5"
            StandardSettings.MinimumX = "-5"
            StandardSettings.MinimumY = "-5"

            StandardSettings.UnitX = "1"
            StandardSettings.UnitY = "1"

            StandardSettings.Gridlines = True
            StandardSettings.Legend = True

            StandardSettings.Language = "English"
            StandardSettings.View = "Graphic"

        End Try

    End Sub

    Public Sub Write_StandardSettings()
        Dim FilName As String = HomePfad & "StandardSettings.sc"

        Try

            ' FileMode.Create truncates any existing file, so the old settings are fully replaced.
            Dim oStream As New IO.FileStream(FilName, IO.FileMode.Create, IO.FileAccess.Write)
            Dim oWriter As New IO.StreamWriter(oStream)

            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.IOBackColor))
            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.IOFontColor))
            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.GraphBackColor))
            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.GraphTrace1Color))
            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.GraphTrace2Color))
            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.GraphTrace3Color))
            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.GraphTrace4Color))
            oWriter.WriteLine(ColorTranslator.ToHtml(StandardSettings.GraphTrace5Color))

            oWriter.WriteLine(StandardSettings.MaximumX)
            oWriter.WriteLine(StandardSettings.MaximumY)
            oWriter.WriteLine(StandardSettings.MinimumX)
            oWriter.WriteLine(StandardSettings.MinimumY)

            oWriter.WriteLine(StandardSettings.UnitX)
            oWriter.WriteLine(StandardSettings.UnitY)

            oWriter.WriteLine(CStr(StandardSettings.Gridlines))
            oWriter.WriteLine(CStr(StandardSettings.Legend))

            oWriter.WriteLine(StandardSettings.Language)
            oWriter.WriteLine(StandardSettings.View)

            ' Close flushes the writer's buffer; without it the last lines might never reach the
            ' file. Any exception in this block ends the save without notice.
            oWriter.Close()

        Catch e As Exception

        End Try
    End Sub

#End Region

#Region "ReadIn/Write Data"

    ''' <summary>
    ''' Fills List from Results.sc and ChList from Functions.sc. It appends to whatever items the
    ''' lists already hold, and it adds every function in the checked state.
    ''' </summary>
    Public Sub ReadIn_Data(ByRef ChList As CheckedListBox, ByRef List As ListBox)

        Dim TextLine As String
        Dim FilName As String = HomePfad & "Results.sc"

        Try
            Dim objReader As New IO.FileStream(FilName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sReader As New IO.StreamReader(objReader)

            TextLine = sReader.ReadLine()
            ' In VB, Nothing compares equal to "", so the loop ends at end of file as well as at
            ' the first empty line. Any lines after a blank line are not read.
            Do While TextLine <> ""
                List.Items.Add(TextLine)
                TextLine = sReader.ReadLine()
            Loop
            sReader.Close()

        Catch E As IO.FileNotFoundException
            ' A missing Results.sc ends the sub here, so Functions.sc is then not read either.
            Exit Sub
        End Try

        FilName = HomePfad & "Functions.sc"

        Try
            Dim objReader As New IO.FileStream(FilName, IO.FileMode.Open, IO.FileAccess.Read)
            Dim sReader As New IO.StreamReader(objReader)

            TextLine = sReader.ReadLine()
            Do While TextLine <> ""
                ChList.Items.Add(TextLine, True)
                TextLine = sReader.ReadLine()
            Loop
            sReader.Close()

        Catch E As IO.FileNotFoundException
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites both files with the items' text, one item per line. Check states are not saved,
    ''' so ReadIn_Data brings every function back checked. Both files are written inside one Try, so
    ''' a failure on Results.sc means Functions.sc is not written.
    ''' </summary>
    Public Sub Write_Data(ByRef ChList As CheckedListBox, ByRef List As ListBox)

        Dim i As Int32
        Dim FilName As String = HomePfad & "Results.sc"

        Try
            Dim oStream As New IO.FileStream(FilName, IO.FileMode.Create, IO.FileAccess.Write)
            Dim oWriter As New IO.StreamWriter(oStream)

            If List.Items.Count > 0 Then
                For i = 0 To List.Items.Count - 1
                    oWriter.WriteLine(List.Items.Item(i))
                Next
            End If
            ' This Close flushes Results.sc before the second file is opened.
            oWriter.Close()

            FilName = HomePfad & "Functions.sc"

            Dim vStream As New IO.FileStream(FilName, IO.FileMode.Create, IO.FileAccess.Write)
            Dim vWriter As New IO.StreamWriter(vStream)

            If ChList.Items.Count > 0 Then
                For i = 0 To ChList.Items.Count - 1
                    vWriter.WriteLine(ChList.Items.Item(i))
                Next
            End If
            vWriter.Close()

        Catch e As Exception
        End Try

    End Sub

#End Region

#End Region

End Module
