Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports EchosAndAverage
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test creates Form1 as the program does, shows it and works it through its controls.
Public Class Form1Tests
    ''' <summary>
    ''' Showing the form and pumping the message queue once lets the form finish loading and drawing
    ''' before a test reads its controls. Tests run one at a time because they share open forms,
    ''' PATH and the keyboard state.
    ''' </summary>
    Function Start() As Form1
        Dim f As New Form1
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Function Box(f As Form, name As String) As Control
        ' Searches nested containers too and takes the first match, so a name that matches no
        ' control throws rather than returning Nothing.
        Return f.Controls.Find(name, True)(0)
    End Function

    Sub Click(f As Form, name As String)
        ' Throws an invalid cast if the named control is not a Button.
        CType(Box(f, name), Button).PerformClick()
    End Sub

    ' Raises a control's event as Windows Forms does, through its protected On... method.
    Sub Raise(c As Control, method As String, e As EventArgs)
        ' The lookup is on Control, so each name must have a single overload there, as
        ' OnMouseWheel, OnKeyUp, OnDoubleClick and OnMouseDoubleClick do. Invoke still reaches an
        ' override in the form's controls.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' The three colour tests never overlap: Dark needs green below 90 and Green needs it above,
    ''' while Red needs red above 180.
    ''' </summary>
    Shared Function Dark(c As Color) As Boolean
        Return c.R < 90 AndAlso c.G < 90 AndAlso c.B < 90
    End Function
    Shared Function Red(c As Color) As Boolean
        Return c.R > 180 AndAlso c.G < 120 AndAlso c.B < 120
    End Function
    Shared Function Green(c As Color) As Boolean
        Return c.G > 90 AndAlso c.R < 90 AndAlso c.B < 90
    End Function

    ' The pixel rows of plot slot n (0-based; the Avg slot is Disp Total) that hold a pixel passing
    ' test between x0 and x1: one or two for a flat trace, more where the trace has an echo.
    Function Rows(f As Form, n As Integer, test As Func(Of Color, Boolean), Optional x0 As Integer = 22, Optional x1 As Integer = -1) As Integer
        Dim bmp As Bitmap = CType(Box(f, "PictureBox1"), PictureBox).Image
        ' Slot height splits the bitmap less a 10 px margin over the shown lines plus the Avg
        ' slot. A 610 px bitmap with TextBox12 at "5" gives z1 = 100.
        Dim z1 As Single = (bmp.Height - 10) / (Val(Box(f, "TextBox12").Text) + 1)
        ' Centre of slot n. With z1 = 100 that is 55 for slot 0 and 155 for slot 1.
        Dim yc As Single = 5 + z1 / 2 + z1 * n
        ' By default the scan stops 27 px short of the right edge.
        If x1 < 0 Then x1 = bmp.Width - 27
        Dim count As Integer = 0
        ' Keeps 6 px inside each slot edge so a neighbouring trace is not counted. With z1 = 100,
        ' slot 0 scans y 11 to 99.
        For y As Integer = CInt(yc - z1 / 2 + 6) To CInt(yc + z1 / 2 - 6)
            For x As Integer = x0 To x1
                ' Leaving the row at its first hit makes the count a number of rows, not pixels. A
                ' flat line fills one or two rows, and a rising echo fills many.
                If test(bmp.GetPixel(x, y)) Then count += 1 : Exit For
            Next
        Next
        Return count
    End Function

    ' Whether slot n's trace is flat up to TOF% (55, sample 550) and has an echo from there on.
    Function EchoAtTof(f As Form, n As Integer, test As Func(Of Color, Boolean)) As Boolean
        ' TOF's x pixel lies 55% across a plot area that starts at 21 and is Width - 47 wide. For
        ' a width of 1000 that is 21 + 953 * 0.55 = 545.
        Dim tof As Integer = CInt(21 + (Box(f, "PictureBox1").Width - 47) * 0.55)
        ' A 1 px gap on each side of tof leaves room for rounding. For tof 545, x 22 to 542 must
        ' be flat, and from 543 on more than three rows must be hit.
        Return Rows(f, n, test, 22, tof - 3) <= 2 AndAlso Rows(f, n, test, tof - 2) > 3
    End Function

    ' Runs act while a timer answers each modal dialog that it opens: an InputBox gets the next
    ' reply (Cancel once they run out), a MsgBox is closed. Returns the dialogs' captions in order.
    Function Dialogs(act As Action, ParamArray replies() As String) As List(Of String)
        ' done keeps a dialog that is still closing from being answered twice. i is the index of
        ' the next reply to hand out.
        Dim seen As New List(Of String), done As New HashSet(Of Form), i As Integer = 0
        ' This is the Windows Forms timer, so Tick runs on the UI thread. A modal dialog's own
        ' message loop keeps it ticking while act is blocked inside ShowDialog.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick,
            Sub()
                ' Takes the first modal form not yet handled, so nested dialogs are answered one
                ' per tick in the order they are found.
                Dim d As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Modal AndAlso Not done.Contains(o))
                If d Is Nothing Then Return
                done.Add(d)
                seen.Add(d.Text)
                ' A dialog with a text box is taken as an InputBox; one without is taken as a
                ' MsgBox and is only closed.
                Dim input As TextBox = d.Controls.OfType(Of TextBox).FirstOrDefault()
                If input Is Nothing Then
                    d.Close()
                ElseIf i < replies.Length Then
                    input.Text = replies(i)
                    i += 1
                    ' First throws if the dialog has no button captioned exactly "OK".
                    d.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                Else
                    d.Controls.OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick()
                End If
            End Sub
        t.Start()
        ' act runs synchronously and returns only after every dialog it opened has been answered.
        act()
        ' Disposing stops the timer, so it cannot answer dialogs opened by later code.
        t.Dispose()
        Return seen
    End Function

    <Fact>
    Public Sub StartShowsTitleAndFullSizePlot()
        Using f = Start()
            Assert.Equal("Echos Average", f.Text)
            Dim pic As PictureBox = Box(f, "PictureBox1")
            ' The image may still be Nothing before the first draw. When present, it must match
            ' the box.
            If pic.Image IsNot Nothing Then Assert.Equal(pic.Size, pic.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub DrawPlotsFlatLinesAndAvg()
        Using f = Start()
            ' Slots 0 to 4 are the five default lines and slot 5 is Avg. One or two rows means a
            ' flat trace.
            Click(f, "Button1")
            Assert.All({0, 1, 2, 3, 4}, Sub(n) Assert.InRange(Rows(f, n, AddressOf Dark), 1, 2))
            Assert.InRange(Rows(f, 5, AddressOf Red), 1, 2)
        End Using
    End Sub

    <Fact>
    Public Sub ShowDrawsEchoOnLineNoOnce()
        Using f = Start()
            Box(f, "TextBox2").Text = "2"
            Click(f, "Button5")
            Assert.True(EchoAtTof(f, 1, AddressOf Green))
            Assert.Equal(0, Rows(f, 0, AddressOf Green) + Rows(f, 2, AddressOf Green))
            ' A fresh draw removes the green overlay.
            Click(f, "Button1")
            Assert.Equal(0, Rows(f, 1, AddressOf Green))
            ' With the display starting at line 3, line 3 is the first slot.
            Box(f, "TextBox13").Text = "3"
            Box(f, "TextBox2").Text = "3"
            Click(f, "Button5")
            Assert.True(EchoAtTof(f, 0, AddressOf Green))
        End Using
    End Sub

    <Fact>
    Public Sub AddPutsEchoOnLineNoAlone()
        Using f = Start()
            Click(f, "Button1")
            Box(f, "TextBox2").Text = "3"
            Click(f, "Button2")
            Assert.True(EchoAtTof(f, 2, AddressOf Dark))
            Assert.All({0, 1, 3, 4}, Sub(n) Assert.InRange(Rows(f, n, AddressOf Dark), 1, 2))
            Assert.True(Rows(f, 5, AddressOf Red) > 2)
        End Using
    End Sub

    <Fact>
    Public Sub AddToAllPutsEchoOnEveryLineAndClearFlattensThem()
        Using f = Start()
            Click(f, "Button1")
            Click(f, "Button4")
            Assert.All({0, 1, 2, 3, 4}, Sub(n) Assert.True(EchoAtTof(f, n, AddressOf Dark)))
            Assert.True(Rows(f, 5, AddressOf Red) > Rows(f, 0, AddressOf Dark))
            ' CLR clears the lines above a lowered total too.
            Box(f, "TextBox1").Text = "3"
            Click(f, "Button6")
            Box(f, "TextBox1").Text = "25"
            Assert.All({0, 1, 2, 3, 4}, Sub(n) Assert.InRange(Rows(f, n, AddressOf Dark), 1, 2))
            Assert.InRange(Rows(f, 5, AddressOf Red), 1, 2)
        End Using
    End Sub

    <Fact>
    Public Sub AddRandomPutsEchoesAtRandomPlaces()
        Using f = Start()
            Click(f, "Button1")
            Click(f, "Button3")
            Dim bmp As Bitmap = CType(Box(f, "PictureBox1"), PictureBox).Image
            Assert.All({0, 1, 2, 3, 4}, Sub(n) Assert.True(Rows(f, n, AddressOf Dark) > 3))
            ' Random starts: the first two lines are not the same trace.
            Dim z1 As Single = (bmp.Height - 10) / 6
            Dim same As Boolean = True
            ' Compares every pixel of slot 0 with the pixel one slot height below it, in slot 1.
            For y As Integer = 6 To CInt(z1) - 6
                For x As Integer = 22 To bmp.Width - 27
                    If bmp.GetPixel(x, y) <> bmp.GetPixel(x, CInt(y + z1)) Then same = False
                Next
            Next
            Assert.False(same)
        End Using
    End Sub

    <Fact>
    Public Sub PicSaveChecksNameAndFolder()
        ' A random empty folder, so the file counts at the end see only this test's output.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Using f = Start()
            Click(f, "Button1")
            Dim save As Action = Sub() Click(f, "Button8")
            ' The captions are フォルダー (folder prompt), 情報 (notice) and 注意 (warning).
            Assert.Equal({"フォルダー", "情報"}, Dialogs(save, Path.Combine(dir, "a.png")))
            ' Using releases the file handle that Image.FromFile keeps open.
            Using img = Image.FromFile(Path.Combine(dir, "a.png"))
                Assert.Equal(Box(f, "PictureBox1").Size, img.Size)
            End Using
            Dialogs(save, Path.Combine(dir, "b"))
            ' A name without an extension is saved as .jpg.
            Assert.True(File.Exists(Path.Combine(dir, "b.jpg")))
            ' .txt is refused with a warning and the folder is asked for again. The second reply,
            ' .bmp, is saved.
            Assert.Equal({"フォルダー", "注意", "フォルダー", "情報"}, Dialogs(save, Path.Combine(dir, "c.txt"), Path.Combine(dir, "c.bmp")))
            Assert.False(File.Exists(Path.Combine(dir, "c.txt")))
            Assert.True(File.Exists(Path.Combine(dir, "c.bmp")))
            ' A path into a missing folder still ends after two dialogs, and the folder is not
            ' created.
            Assert.Equal(2, Dialogs(save, Path.Combine(dir, "none", "d.png")).Count)
            Assert.False(Directory.Exists(Path.Combine(dir, "none")))
            ' With no replies the first InputBox is cancelled, so only that dialog appears.
            Assert.Equal({"フォルダー"}, Dialogs(save))
            ' Only a.png, b.jpg and c.bmp were written.
            Assert.Equal(3, Directory.GetFiles(dir).Length)
        End Using
    End Sub

    <Fact>
    Public Sub ManualHandsExplorerTheHelpFile()
        ' An Explorer.exe of the test's own, first on PATH, writes down what it is given.
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        Dim explorer As String = Path.Combine(dir, "Explorer.exe")
        ' A shell script saved as Explorer.exe writes its arguments to its own path plus ".args".
        File.WriteAllText(explorer, "#!/bin/sh" & vbLf & "printf '%s' ""$*"" > ""$0.args""" & vbLf)
        Process.Start("chmod", "+x " & explorer).WaitForExit()
        Dim path0 As String = Environment.GetEnvironmentVariable("PATH")
        ' The ':' separator and chmod assume a Unix-like host. Prepending dir makes the script win
        ' the PATH lookup.
        Environment.SetEnvironmentVariable("PATH", dir & ":" & path0)
        Try
            Using f = Start()
                Click(f, "Button7")
                ' The launch is asynchronous, so the test waits up to 50 × 100 ms for the args
                ' file.
                For i As Integer = 1 To 50
                    If File.Exists(explorer & ".args") Then Exit For
                    Threading.Thread.Sleep(100)
                Next
            End Using
        Finally
            ' PATH is restored even when the click or wait fails.
            Environment.SetEnvironmentVariable("PATH", path0)
        End Try
        ' Quotes and backslashes are removed so the text matches Path.Combine's form.
        Dim given As String = File.ReadAllText(explorer & ".args").Replace("""", "").Replace("\", "/")
        Dim exeDir As String = Path.GetDirectoryName(GetType(Form1).Assembly.Location)
        Assert.Equal(Path.Combine(exeDir, "EchosAverage_help.mht"), given)
        Assert.True(File.Exists(given))
    End Sub
    <Fact>
    Public Sub EchoShapeFollowsItsBoxes()
        Using f = Start()
            Dim dump As Control = Box(f, "TextBox100")
            Click(f, "Button1")
            Dim gaussian As String = dump.Text
            ' RemoveEmptyEntries keeps a trailing line break from adding an empty entry.
            Assert.StartsWith("150:", gaussian)
            Assert.Equal(150, gaussian.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
            ' Checking the radio button refreshes the dump without another click.
            CType(Box(f, "RadioButton1"), RadioButton).Checked = True
            Assert.NotEqual(gaussian, dump.Text)
            Dim exponential As String = dump.Text
            Box(f, "TextBox8").Text = "0.3"
            Assert.NotEqual(exponential, dump.Text)
            Box(f, "TextBox7").Text = "2"
            ' TextBox7 at "2" gives 100 dump lines, and the green trace in slot 0 is no longer
            ' flat.
            Assert.Equal(100, dump.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
            Assert.True(Rows(f, 0, AddressOf Green) > 10)
            ' An echo longer than the line is cut at its end.
            Box(f, "TextBox7").Text = "11"
            Assert.Equal(500, dump.Text.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
        End Using
    End Sub

    <Fact>
    Public Sub EditingStepsValuesWithinBounds()
        Using f = Start()
            Dim total As Control = Box(f, "TextBox1"), tof As Control = Box(f, "TextBox4")
            ' One wheel notch is 120; it steps TOF by 0.1, from 55 to 55.1.
            Raise(tof, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
            Assert.Equal("55.1", tof.Text)
            ' PageDown steps TOF by 5, from 55.1 to 50.1.
            Raise(tof, "OnKeyUp", New KeyEventArgs(Keys.PageDown))
            Assert.Equal("50.1", tof.Text)
            Raise(total, "OnKeyUp", New KeyEventArgs(Keys.Up))
            Assert.Equal("26", total.Text)
            total.Text = "100"
            Raise(total, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120))
            ' 100 is Total's upper bound, so a step up leaves it at 100.
            Assert.Equal("100", total.Text)
            ' Typing redraws: three lines shown put the Avg trace in the fourth slot.
            Box(f, "TextBox12").Text = "3"
            Assert.InRange(Rows(f, 3, AddressOf Red), 1, 2)
        End Using
    End Sub

    <Fact>
    Public Sub LineNoStaysWithinTotal()
        Using f = Start()
            Dim lineNo As Control = Box(f, "TextBox2")
            lineNo.Text = "20"
            ' Lowering Total below LineNo raises one 注意 warning and clamps LineNo to 10.
            Assert.Equal({"注意"}, Dialogs(Sub() Box(f, "TextBox1").Text = "10"))
            Assert.Equal("10", lineNo.Text)
            Assert.Empty(Dialogs(Sub() Click(f, "Button1")))
            ' Each step is wrapped in Dialogs so a possible warning cannot block the test. Only
            ' the value is checked.
            Dialogs(Sub() Raise(lineNo, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 120)))
            Assert.Equal("10", lineNo.Text)
            Dialogs(Sub() Raise(lineNo, "OnKeyUp", New KeyEventArgs(Keys.PageUp)))
            Assert.Equal("10", lineNo.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayWindowRaisesTotal()
        Using f = Start()
            Assert.Equal({"注意"}, Dialogs(Sub() Box(f, "TextBox13").Text = "23"))
            Assert.Equal("27", Box(f, "TextBox1").Text)
            Assert.Equal({"注意"}, Dialogs(Sub() Box(f, "TextBox12").Text = "10"))
            Assert.Equal("32", Box(f, "TextBox1").Text)
            Assert.Empty(Dialogs(Sub() Box(f, "TextBox13").Text = "20"))
            ' A window past line 100, the most Total takes, is cut back to end there.
            Dialogs(Sub() Box(f, "TextBox13").Text = "50")
            Dialogs(Sub() Box(f, "TextBox12").Text = "60")
            Assert.Equal({"51", "100"}, {Box(f, "TextBox12").Text, Box(f, "TextBox1").Text})
            Dialogs(Sub() Box(f, "TextBox13").Text = "60")
            ' A start of 60 with 51 lines would pass 100, so the start drops to 50.
            Assert.Equal("50", Box(f, "TextBox13").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ResizeKeepsFloorAndFillsPlot()
        Using f = Start()
            Dim pic As PictureBox = Box(f, "PictureBox1")
            f.Size = New Size(500, 400)
            ' Sizes below 800 × 690 are raised to that floor.
            Assert.Equal(New Size(800, 690), f.Size)
            f.Size = New Size(1000, 900)
            ' The plot width is the form width less 16; its height is what remains under
            ' GroupBox1, less 42.
            Assert.Equal(New Size(984, 900 - Box(f, "GroupBox1").Height - 42), pic.Size)
            Assert.Equal(pic.Size, pic.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub ValueDumpTogglesAndMoves()
        Using f = Start()
            Dim dump As Control = Box(f, "TextBox100")
            ' The dump is hidden by parking it at Top -1000.
            Assert.Equal(-1000, dump.Top)
            ' A double-click on GroupBox1 shows the dump 200 px below the plot's top; a second
            ' double-click hides it again.
            Raise(Box(f, "GroupBox1"), "OnDoubleClick", EventArgs.Empty)
            Dim top As Integer = Box(f, "PictureBox1").Top + 200, left As Integer = dump.Left
            Assert.Equal(top, dump.Top)
            ' A double-click near the top-left corner moves the dump up and left by half its size.
            Raise(dump, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))
            Assert.Equal(New Point(CInt(left - dump.Width / 2), CInt(top - dump.Height / 2)), dump.Location)
            left = dump.Left : top = dump.Top
            ' A double-click near the bottom-right corner moves it down and right by half its
            ' size.
            Raise(dump, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, dump.Width - 1, dump.Height - 1, 0))
            Assert.Equal(New Point(CInt(left + dump.Width / 2), CInt(top + dump.Height / 2)), dump.Location)
            Raise(Box(f, "GroupBox1"), "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(-1000, dump.Top)
        End Using
    End Sub

    <Fact>
    Public Sub StepRulesKeepBoundsAndTyping()
        Dim f As Form1 = Start()
        ' 240 is two notches, so 1 becomes 1.2 and -120 gives 0.9. Empty text becomes the minimum,
        ' and 9.5 + 1 is clamped to 10.
        Assert.Equal("1.2", f.MouseWheelChangeTextData("1", 240, 0, 10, 0.1))
        Assert.Equal("0.9", f.MouseWheelChangeTextData("1", -120, 0, 10, 0.1))
        Assert.Equal("5", f.MouseWheelChangeTextData("", 120, 5, 10, 1))
        Assert.Equal("10", f.MouseWheelChangeTextData("9.5", 120, 5, 10, 1))
        ' Key codes 37 to 40 are Left, Up, Right and Down. Empty text stays empty, and a trailing
        ' "." survives a step.
        Assert.Equal("", f.KeyUpDownChangeTextData("", 38, 1, 100, 1, 5))
        Assert.Equal("2.", f.KeyUpDownChangeTextData("1.", 38, 1, 100, 1, 5))
        ' Down steps by 5 here, so 3 - 5 = -2 is clamped to 1. Right and Left step by the sixth
        ' argument: 98 goes to 100 and 8 goes to 3. Key 65 changes nothing.
        Assert.Equal("1", f.KeyUpDownChangeTextData("3", 40, 1, 100, 5, 5))
        Assert.Equal("100", f.KeyUpDownChangeTextData("98", 39, 1, 100, 1, 5))
        Assert.Equal("3", f.KeyUpDownChangeTextData("8", 37, 1, 100, 1, 5))
        Assert.Equal("12", f.KeyUpDownChangeTextData("12", 65, 1, 100, 1, 5))
        ' With Shift held (pressed on the form's window) any key leaves the text as typed.
        Process.Start("xdotool", "search --name ""Echos Average"" windowfocus --sync keydown shift").WaitForExit()
        Try
            ' About 400 ms of message pumping lets the Shift state reach the form.
            For i As Integer = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Next
            Assert.Equal("5", f.KeyUpDownChangeTextData("5", 38, 1, 100, 1, 5))
        Finally
            ' Releasing Shift in Finally keeps it from staying held for later tests.
            Process.Start("xdotool", "keyup shift").WaitForExit()
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub EchoFunctionsGiveTheirCommentedValues()
        ' y holds 1001 samples. sig is passed in and is checked afterwards to be unchanged.
        Dim f As New Form1, y(1000) As Single, sig As Single = 0.15
        f.ExpSin(300, 100, 0.5, sig, y)
        ' The last argument compares to 4 decimal places.
        Assert.Equal(2, y(0), 4)
        Assert.Equal(2 * Math.Exp(-1 / 0.9), y(100), 4)
        Assert.Equal(0.15!, sig)
        f.GaussianSin(300, 50, 0.5, sig, y)
        Assert.Equal(1, y(150), 4)
        ' 0.0225 is sig squared, 0.15 × 0.15.
        Assert.Equal(Math.Exp(-0.25 / 2 / 0.0225), y(0), 4)
        f.Dispose()
    End Sub
End Class
