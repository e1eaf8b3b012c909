' A Windows Forms tool that builds synthetic echo traces of DataNo samples per line and plots the
' selected lines, with their weighted sum in red beneath them. Buttons add a modelled echo to one
' line, to every line, or to random places on every line, and each addition stays in Echo until
' the clear button. Each wheel turn or arrow key in a setting box rewrites that box's text through
' the two clamp helpers. That raises TextChanged, which calls DrawPicture1. DrawPicture1 rebuilds
' the echo shape EH from the current settings on every call, so the add buttons use the shape from
' the most recent draw. Most handlers do nothing until Load clears bStartUp.
Option Explicit On
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class Form1
    ''' <summary>
    ''' Stays True while the designer sets initial control values, so the TextChanged and Resize
    ''' handlers do not draw before Load has sized the layout.
    ''' </summary>
    Dim bStartUp As Boolean = True
    ''' <summary>
    ''' The start value sizes Echo with rows 0..102. DrawPicture1 later overwrites this field from
    ''' TextBox1, but the array is not resized. The sum row at index TotalLineNo fits only while the
    ''' total stays at most 102; the input boxes clamp the total to 100.
    ''' </summary>
    Dim TotalLineNo As Integer = 101
    ''' <summary>
    ''' Arrays are dimensioned with DataNo as the upper bound, so each has DataNo + 1 entries.
    ''' Traces are drawn and summed over 0..DataNo-1.
    ''' </summary>
    Dim DataNo As Integer = 1000
    ''' <summary>
    ''' Rows 0..total-1 hold the per-line traces, which grow with each add-button click. Row
    ''' TotalLineNo is the weighted sum, which DrawPicture1 rebuilds on every draw.
    ''' </summary>
    Dim Echo(TotalLineNo + 1, DataNo) As Single
    ''' <summary>
    ''' One echo waveform, starting at index 0. DrawPicture1 regenerates it and the add buttons copy
    ''' it into Echo.
    ''' </summary>
    Dim EH(DataNo) As Single
    ''' <summary>
    ''' One-shot request to overlay the current echo in green on the chosen line; DrawPicture1
    ''' clears it after drawing once.
    ''' </summary>
    Dim bFlagShow As Boolean = False

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared before the layout call because FormSizePosAdjust checks this flag. Size changes
        ' made there can raise Resize, which then redraws.
        bStartUp = False
        Me.Text = "Echos Average"
        FormSizePosAdjust()
    End Sub
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If bStartUp = False Then
            FormSizePosAdjust()
            DrawPicture1()
        End If
    End Sub
    Public Sub FormSizePosAdjust()    'フォーム位置整合処理
        ' Skipped when minimised or maximised, so the minimum size is forced only on a normal
        ' window.
        If bStartUp = False And Me.WindowState = FormWindowState.Normal Then
            If Me.Height < 690 Then Me.Height = 690
            If Me.Width < 800 Then Me.Width = 800
            ' The plot fills the area below GroupBox1 across the full form width; the other two
            ' group boxes line up to the right of GroupBox1.
            PictureBox1.Top = GroupBox1.Top + GroupBox1.Height
            PictureBox1.Left = 0
            PictureBox1.Height = Me.Height - GroupBox1.Height - 28.0! - 16.0! + 2.0!
            PictureBox1.Width = Me.Width - 16.0!
            GroupBox3.Left = GroupBox1.Left + GroupBox1.Width
            GroupBox3.Height = GroupBox1.Height
            GroupBox3.Top = 0
            GroupBox2.Left = GroupBox3.Left + GroupBox3.Width
            GroupBox2.Height = GroupBox1.Height
            GroupBox2.Top = 0
            ' A Top of -1000 keeps the diagnostic text box off screen. GroupBox1_DoubleClick tests
            ' for this exact value to toggle it.
            TextBox100.Top = -1000
        End If
    End Sub
    '共通処理-----------------------------------------------
    Public Function MouseWheelChangeTextData(s As String, delta As Double, min As Double, max As Double, inc As Double) As String
        ' Steps the number in s by whole wheel notches of 120 delta each and clamps the result to
        ' [min, max]. Example: "5" with delta 240 and inc 1 gives 7. Text that is not a number
        ' reads as 0, so with min 1 one notch up gives "1".
        Dim sPresent As String
        Dim a As Double = Val(s)
        a = a + delta / 120 * inc
        If a < min Then a = min
        If a > max Then a = max
        sPresent = Trim(Val(a))
        Return sPresent
    End Function
    '*************************************************************
    '　  数出力などのキーアップ処理でシフト対応
    '*************************************************************
    Public Function KeyUpDownChangeTextData(s As String, eKey As Integer, min As Double, max As Double, incS As Double, incL As Double) As String

        ' Maps arrow and page keys onto small and large steps, clamps to [min, max], and keeps
        ' partly typed decimals intact. The key-up handlers assign the result back to the box.
        Dim sFuture As String
        ' Only Shift on its own leaves the text unchanged; Shift combined with another modifier
        ' falls through to stepping.
        If Control.ModifierKeys = Keys.Shift Then
            sFuture = s
        Else
            ' An empty box stays empty, so the user can clear it and retype without it snapping to
            ' min.
            If s = "" Then
                sFuture = ""
            Else
                'ベース数値
                Dim d As Double = Val(s)
                ' Any other key, including typed digits, leaves d at Val(s), so typed values are
                ' still clamped. Example: typing 150 into a box limited to 1..100 becomes "100".
                Select Case eKey
                    Case Keys.Up '↑キー
                        d = d + incS
                    Case Keys.Down
                        d = d - incS
                    Case Keys.PageUp, Keys.Right 'pageup→キー
                        d = d + incL
                    Case Keys.PageDown, Keys.Left 'pagedown ←キー
                        d = d - incL
                End Select
                '範囲をこえたら範囲内に補正
                If d < min Then d = min
                If d > max Then d = max
                '出力数値が小数点なら小数点表示をして再表示
                Dim ss As String = Mid(s, Len(s), 1)
                ' The handler rewrites the text on every key-up, typing included. Keeping a
                ' trailing "." (or a trailing zero after it, while the value stands) lets the user go
                ' on to type decimals; otherwise "1." would become "1", and "0.0" "0", at once.
                If ss = "." Then
                    sFuture = Trim(Val(d)) & "."
                ElseIf ss = "0" And InStr(s, ".") > 0 And d = Val(s) Then
                    sFuture = s
                Else
                    sFuture = Trim(Val(d))
                End If
            End If
        End If
        Return sFuture
    End Function
    '-----------------------------------------------------------
    Public Sub DrawPicture1()
        ' Redraws the whole plot into a new bitmap. In order, it reads the settings, rebuilds EH,
        ' rebuilds the sum row, then draws each displayed line, the sum row and the optional
        ' preview.
        PictureBox1.SizeMode = PictureBoxSizeMode.Normal
        Dim font As New Font("MS UI Gothic", 8)
        Dim bmp As New Bitmap(PictureBox1.Width, PictureBox1.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.White)

        ' Pens taken from Pens are shared system objects and are not disposed here; only the two
        ' brushes created here are disposed at the end.
        Dim penG As Pen = Pens.LightGray
        Dim pB As Pen = Pens.Black
        Dim pR As Pen = Pens.Red
        Dim brR As SolidBrush = New SolidBrush(Color.Red)
        Dim pG As Pen = Pens.Green
        Dim br As SolidBrush = New SolidBrush(Color.Black)
        Dim j, k As Integer
        Dim x, L_x, xs, R_x, xe As Single
        Dim y0, y1, y2, z1, z2 As Single

        Dim TotalDisLine As Integer
        Dim sLineNo1 As Integer
        Dim WaveView As Single

        Dim echoHeight As Single
        Dim Scale As Single
        Dim LineAttnuRatio As Single

        ' Line numbers in the boxes are 1-based. TextBox13 is the first displayed line, TextBox12
        ' the count shown, and TextBox2 the line that gets the preview.
        TotalLineNo = Val(TextBox1.Text)
        sLineNo1 = Val(TextBox13.Text)
        TotalDisLine = Val(TextBox12.Text)
        WaveView = Val(TextBox2.Text)
        ' Writing TextBox2 raises its TextChanged, which runs a nested redraw with the clamped
        ' value before this one continues.
        If WaveView > TotalLineNo Then
            WaveView = TotalLineNo
            MsgBox("設定するライン番号が最大を超えてます", MsgBoxStyle.OkOnly, "注意")
            TextBox2.Text = CStr(TotalLineNo)
        End If

        ' The left margin of 21 px leaves room for the line labels drawn at L_x - 14 and L_x - 20.
        x = 21
        xe = PictureBox1.Width - x - 5
        xs = xe - x '全データ幅
        '描画座標
        Dim ng As Single = 6
        ' Row pitch reserves one extra row for the sum trace. Example: height 610 with 5 displayed
        ' lines gives (610 - 10) / 6 = 100 px per row.
        z1 = (PictureBox1.Height - 10) / (TotalDisLine + 1)
        ' TextBox3 is a percentage of the row pitch. Example: 50 with a 100 px pitch gives 50 px
        ' per unit of amplitude.
        echoHeight = Val(TextBox3.Text) / 100 * z1
        ' The user scale is divided by the square root of the total line count and applies to
        ' every row. Example: scale 1 with 100 lines gives 0.1.
        Scale = Val(TextBox11.Text) / Math.Sqrt(Val(TextBox1.Text))
        ' Centre line of the first displayed row.
        y0 = 5 + z1 / 2

        '設定行にTOFにエコーを加える
        Dim WaveNe As Integer = DataNo * Val(TextBox6.Text) / 100
        ' WaveNe is the wavelength in samples, as a percentage of DataNo; EchoNe is that times the
        ' cycle count. Example: 2% of 1000 is 20 samples, and 5 cycles make 100.
        Dim EchoNe As Integer = WaveNe * Val(TextBox7.Text)
        ' EH holds samples 0..DataNo and the preview reads one sample past the echo, so an echo
        ' longer than DataNo is cut there.
        If EchoNe > DataNo Then EchoNe = DataNo
        ' TextBox8 sets the envelope width or decay and TextBox9 the start phase in units of pi;
        ' both go straight to the shape functions.
        Dim EHf As Single = Val(TextBox8.Text)
        Dim EHt As Single = Val(TextBox9.Text)
        ' The first radio button picks a decaying envelope from the start; otherwise a Gaussian
        ' envelope centred on the echo is used.
        If RadioButton1.Checked = True Then
            ExpSin(EchoNe, WaveNe, EHt, EHf, EH)
        Else
            GaussianSin(EchoNe, WaveNe, EHt, EHf, EH)
        End If

        LineAttnuRatio = Val(TextBox10.Text) '線の減衰

        ' Lists the second half of EH as index:value text in the normally hidden text box.
        TextBox100.Text = ""
        For j = EchoNe / 2 To EchoNe - 1
            TextBox100.Text = TextBox100.Text & Format(j, "000") & ":" & Format(EH(j), "0.0000") & vbCrLf
        Next
        '-------------波形描画--------------
        Dim TOFne As Integer = DataNo * Val(TextBox4.Text) / 100

        '各ライン処理
        For k = 0 To DataNo - 1
            ' The sum row is zeroed on every draw, so repeated redraws do not keep adding to it.
            Echo(TotalLineNo, k) = 0
        Next
        ' The loop runs one step past the last line. The sum row is drawn only on that final pass,
        ' after every line has been added into it.
        For j = 0 To TotalLineNo
            '送信パルスライン以外　平均ラインを描画
            If j < TotalLineNo Then
                For k = 0 To DataNo - 1
                    ' Example: ratio 0.5 and three lines each holding 1 at sample k give a sum of
                    ' 1.5.
                    Echo(TotalLineNo, k) += LineAttnuRatio * Echo(j, k)
                Next
            End If
            If j >= sLineNo1 - 1 And j < sLineNo1 - 1 + TotalDisLine Then
                L_x = x
                R_x = xe
                ' The first displayed line sits on row 0 whatever its number.
                y2 = y0 + z1 * (j - sLineNo1 + 1)
                y1 = y2
                z2 = y2
                g.DrawLine(penG, L_x, y1, R_x, z2)
                g.DrawString((j + 1).ToString, font, br, L_x - 14, y2 - 4)
                ' Gray vertical tick at the left edge spanning the row height less ng pixels at
                ' each end.
                z2 = y1 - z1 / 2 + ng
                y1 = y1 + z1 / 2 - ng
                g.DrawLine(penG, L_x, y1, L_x, z2)
                For k = 0 To DataNo - 2
                    ' Sample k maps linearly across the data width. Example: a width of 700 px and
                    ' 1000 samples give 0.7 px per sample. Positive values plot downward because
                    ' screen y grows down.
                    L_x = x + xs * k / DataNo
                    R_x = L_x + xs / DataNo
                    y1 = y2 + Scale * echoHeight * Echo(j, k)
                    z2 = y2 + Scale * echoHeight * Echo(j, k + 1)
                    g.DrawLine(pB, L_x, y1, R_x, z2)
                Next
            End If
            If j = TotalLineNo Then '平均の場合
                Dim sAvg As Single = Val(TextBox14.Text)
                L_x = x
                R_x = xe
                ' The sum row goes in the reserved row just below the last displayed line and gets
                ' the extra TextBox14 factor.
                y2 = y0 + z1 * TotalDisLine
                y1 = y2
                z2 = y2
                g.DrawString("Avg", font, brR, L_x - 20, y2 - 4)
                z2 = y1 - z1 / 2 + ng
                y1 = y1 + z1 / 2 - ng
                g.DrawLine(penG, L_x, y1, L_x, z2)
                For k = 0 To DataNo - 2
                    L_x = x + xs * k / DataNo
                    R_x = L_x + xs / DataNo
                    y1 = y2 + Scale * sAvg * echoHeight * Echo(j, k)
                    z2 = y2 + Scale * sAvg * echoHeight * Echo(j, k + 1)
                    g.DrawLine(pR, L_x, y1, R_x, z2)
                Next
            End If

            '波形加えた表示--------------------------
            If bFlagShow = True And j = WaveView - 1 Then
                ' The preview is drawn in the row where line WaveView would sit in the window. It
                ' starts at the time-of-flight offset and is not added to Echo.
                L_x = x
                R_x = xe
                y2 = y0 + z1 * (WaveView - sLineNo1)
                y1 = y2
                z2 = y2
                For k = 0 To EchoNe - 1
                    ' TextBox4 places the echo start as a percentage of DataNo. Example: 30% of
                    ' 1000 starts it at sample 300.
                    L_x = x + xs * (k + TOFne) / DataNo
                    R_x = L_x + xs / DataNo
                    ' The preview is drawn at four times the trace scale.
                    y1 = y2 + Scale * echoHeight * EH(k) * 4
                    z2 = y2 + Scale * echoHeight * EH(k + 1) * 4
                    g.DrawLine(pG, L_x, y1, R_x, z2)
                Next
                ' Cleared so the preview appears only on the draw right after a setting edit or
                ' Button5.
                bFlagShow = False
            End If
        Next

        ' The previous bitmap is disposed before being replaced. The new bitmap is kept by the
        ' PictureBox, so only the Graphics drawing on it is disposed.
        If PictureBox1.Image IsNot Nothing Then PictureBox1.Image.Dispose()
        PictureBox1.Image = bmp
        PictureBox1.Refresh()

        font.Dispose()
        g.Dispose()
        brR.Dispose()
        br.Dispose()
    End Sub
    Public Function ExpSin(TotalN As Integer, NoOfLamda As Integer, Pha As Single, Sig As Single, ByRef y() As Single) As Boolean
        ' Fills y(0..TotalN-1) with a sine that starts at 2 and decays exponentially; entries from
        ' TotalN on keep whatever an earlier call left. Sig is multiplied by 6 first, so Sig 1
        ' makes the amplitude fall by a factor of e every 6 wavelengths.
        Sig = Sig * 6 'サイン波の調節
        For i As Integer = 0 To TotalN - 1
            ' Pha shifts the start phase by Pha*pi, so 0.5 starts the wave at its peak and ±1
            ' inverts it.
            y(i) = Math.Sin(Math.PI * Pha + 2 * Math.PI * i / NoOfLamda)
            y(i) *= Math.Exp(-i / NoOfLamda / Sig) * 2
        Next
    End Function
    Public Function GaussianSin(TotalN As Integer, NoOfLamda As Integer, Pha As Single, Sig As Single, ByRef y() As Single) As Boolean
        ' Fills y(0..TotalN-1) with a sine under a Gaussian envelope that peaks at 1 at the middle
        ' of the echo. Sig is the width as a fraction of TotalN.
        For i As Integer = 0 To TotalN - 1
            y(i) = Math.Sin(Math.PI * Pha + 2 * Math.PI * i / NoOfLamda)
            ' Example: Sig 0.1 at i = TotalN/2 ± 0.1*TotalN gives exp(-0.5), about 0.61.
            y(i) *= Math.Exp(-((i - TotalN / 2) / TotalN) ^ 2 / 2 / Sig / Sig)
        Next
    End Function
    ''' <summary>
    ''' Plain redraw with the current settings.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If bStartUp = False Then
            DrawPicture1()
        End If
    End Sub
    'ランダムノイズ
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' On each of the first total lines, adds the current echo RandomNo times at random start
        ' samples with random amplitudes in [0, 1). The result accumulates with earlier clicks.
        If bStartUp = False Then
            Dim j As Integer, k As Integer, nsRandT As Integer, nsRandL As Integer
            Dim A As Single
            Dim WaveNe As Integer = CInt(DataNo * Val(TextBox6.Text) / 100) * Val(TextBox7.Text)
            nsRandL = CInt(DataNo * Rnd()) - WaveNe / 2
            If nsRandL >= DataNo Then nsRandL = DataNo - 1
            'ランダムに加える数
            Dim RandomNo As Integer = Val(TextBox5.Text)
            For k = 0 To TotalLineNo - 1
                For j = 0 To RandomNo - 1
                    ' Assigning the product to an Integer rounds it, so the result can reach
                    ' DataNo; the next test skips that case.
                    nsRandL = DataNo * Rnd()
                    If nsRandL < DataNo Then
                        A = Rnd()
                        For nsRandT = 0 To WaveNe - 1
                            ' Parts of an echo that run past the last sample are dropped, not
                            ' wrapped.
                            If nsRandL + nsRandT >= 0 And nsRandL + nsRandT < DataNo Then
                                Echo(k, nsRandL + nsRandT) += EH(nsRandT) * A
                            End If
                        Next
                    End If
                Next
            Next
            DrawPicture1()
        End If
    End Sub

    '全数列に同一エコー加算
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If bStartUp = False Then
            Dim TOFne As Integer = DataNo * Val(TextBox4.Text) / 100
            Dim WaveNe As Integer = CInt(DataNo * Val(TextBox6.Text) / 100) * Val(TextBox7.Text)
            For nLine As Integer = 0 To CInt(Val(TextBox1.Text)) - 1
                For nSample As Integer = 0 To WaveNe - 1
                    ' Samples that would land at or past DataNo are dropped, so a late echo is cut
                    ' at the trace end.
                    If nSample + TOFne < DataNo Then
                        Echo(nLine, nSample + TOFne) += EH(nSample)
                    End If
                Next
            Next
            DrawPicture1()
        End If
    End Sub
    ''' <summary>
    ''' Same addition as Button4 but only to the line chosen in TextBox2.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If bStartUp = False Then
            Dim TOFne As Integer = DataNo * Val(TextBox4.Text) / 100
            Dim WaveNe As Integer = CInt(DataNo * Val(TextBox6.Text) / 100) * Val(TextBox7.Text)
            ' LineNo is 1-based, so line LineNo is row LineNo - 1.
            Dim nLine As Integer = CInt(Val(TextBox2.Text)) - 1
            For nSample As Integer = 0 To WaveNe - 1
                If nSample + TOFne < DataNo Then
                    Echo(nLine, nSample + TOFne) += EH(nSample)
                End If
            Next
            DrawPicture1()
        End If
    End Sub

    '各行の設定にしたがって加えたエコーを表示
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Requests the green preview on the chosen line and redraws.
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Zeroes every Echo row and the first DataNo entries of EH.
        If bStartUp = False Then
            Dim j As Integer, k As Integer
            For j = 0 To UBound(Echo)
                ' Clears every row, those above the current total too, and sample DataNo.
                For k = 0 To DataNo
                    Echo(j, k) = 0
                Next k
            Next j
            Array.Clear(EH, 0, DataNo)
            ' The redraw rebuilds EH from the settings, so only the accumulated traces stay
            ' cleared.
            DrawPicture1()
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Saves the current plot bitmap to a path the user types.
        If bStartUp = False Then
            Dim sg As String = "S:\__temp\pic1.jpg"
            Dim sExt As String
            '拡張子チェック
            Do
                ' The prompt repeats until a supported extension is given; the last entry is
                ' offered again as the default.
                sg = InputBox("ファイルをｴｸｽﾃﾝｼｮﾝを含め指定ください。" + vbCrLf + _
                              "ファイル形式はBMP,JPEG,GIF,TIFF,PNGです。" + vbCrLf + _
                              "ｴｸｽﾃﾝｼｮﾝ省略でjpgです。" + vbCrLf + vbCrLf + _
                              "例：Drv:\Dir\filename.jpg　" + vbCrLf + _
                              "　Drv:\Dir\filename.PNG", "フォルダー", sg)
                ' InputBox returns an empty string on Cancel, which abandons the save.
                If sg = "" Then
                    Exit Sub
                Else
                    '拡張子省略時はjpg付加
                    If System.IO.Path.GetExtension(sg) = "" Then sg = sg & ".jpg"
                    sExt = System.IO.Path.GetExtension(sg)
                    sExt = sExt.ToUpper
                    If sExt = ".BMP" Or sExt = ".JPG" Or _
                    sExt = ".JPEG" Or sExt = ".TIF" Or sExt = ".PNG" Then
                        Exit Do
                    Else
                        MsgBox("ｴｸｽﾃﾝｼｮﾝが不正です！", MsgBoxStyle.OkOnly, "注意")
                    End If
                End If
            Loop

            'ファルダーチェック
            If System.IO.Directory.Exists(System.IO.Path.GetDirectoryName(sg)) = False Then
                ' Nothing is written when the folder part of the path does not exist.
                MsgBox("フォルダーが有りません。")
                Exit Sub
            End If

            ' The Png default also covers the ".PNG" case, which the Select does not list.
            Dim fmt As ImageFormat = ImageFormat.Png
            Select Case sExt
                Case ".BMP" : fmt = ImageFormat.Bmp
                Case ".JPG", ".JPEG" : fmt = ImageFormat.Jpeg
                Case ".TIF" : fmt = ImageFormat.Tiff
            End Select
            ' Saves the bitmap last assigned by DrawPicture1.
            PictureBox1.Image.Save(sg, fmt)
            MsgBox("画像を" & vbCrLf & sg & vbCrLf & " として保存しました。", MsgBoxStyle.OkOnly, "情報")
        End If
    End Sub

    Private Sub Button7_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If bStartUp = False Then
            ' Opens the help file from the application folder through Explorer; the quotes keep
            ' paths with spaces intact.
            Shell("Explorer.exe """ & My.Application.Info.DirectoryPath _
                   & "\EchosAverage_help.mht""", AppWinStyle.NormalFocus)  'ShellエクスプローラーからApplicationの実行フォルダに移動
        End If
    End Sub
    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged

    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        If bStartUp = False Then
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox1_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox1.MouseWheel
        If bStartUp = False Then
            ' Total line count is stepped 1 per notch within 1..100; the assignment raises
            ' TextChanged, which redraws.
            TextBox1.Text = MouseWheelChangeTextData(TextBox1.Text, e.Delta, 1, 100, 1)
        End If
    End Sub
    Private Sub TextBox1_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyUp
        If bStartUp = False Then
            TextBox1.Text = KeyUpDownChangeTextData(TextBox1.Text, e.KeyValue, 1, 100, 1, 5)
        End If
    End Sub
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        If bStartUp = False Then
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox2_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox2.MouseWheel
        If bStartUp = False Then
            TextBox2.Text = MouseWheelChangeTextData(TextBox2.Text, e.Delta, 1, 100, 1)
            ' The preview line may not exceed the total. A second assignment here raises a second
            ' redraw.
            If Val(TextBox2.Text) > Val(TextBox1.Text) Then TextBox2.Text = TextBox1.Text
        End If
    End Sub
    Private Sub TextBox2_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyUp
        If bStartUp = False Then
            TextBox2.Text = KeyUpDownChangeTextData(TextBox2.Text, e.KeyValue, 1, 100, 1, 5)
            If Val(TextBox2.Text) > Val(TextBox1.Text) Then TextBox2.Text = TextBox1.Text
        End If
    End Sub
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        If bStartUp = False Then
            ' Editing an echo setting also asks for the preview, so the new shape shows on the
            ' chosen line.
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox3_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox3.MouseWheel
        DrawPicture1()
        If bStartUp = False Then
            TextBox3.Text = MouseWheelChangeTextData(TextBox3.Text, e.Delta, 0.1, 100, 1)
        End If
    End Sub
    Private Sub TextBox3_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyUp
        If bStartUp = False Then
            TextBox3.Text = KeyUpDownChangeTextData(TextBox3.Text, e.KeyValue, 0.1, 100, 1, 10)
        End If
    End Sub
    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox4_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox4.MouseWheel
        If bStartUp = False Then
            ' Time of flight in percent of the trace, 0.1 per notch.
            TextBox4.Text = MouseWheelChangeTextData(TextBox4.Text, e.Delta, 0.1, 100, 0.1)
        End If
    End Sub
    Private Sub TextBox4_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyUp
        If bStartUp = False Then
            TextBox4.Text = KeyUpDownChangeTextData(TextBox4.Text, e.KeyValue, 0.1, 100, 0.1, 5)
        End If
    End Sub
    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox5_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox5.MouseWheel
        If bStartUp = False Then
            TextBox5.Text = MouseWheelChangeTextData(TextBox5.Text, e.Delta, 1, 100, 1)
        End If
    End Sub
    Private Sub TextBox5_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyUp
        If bStartUp = False Then
            TextBox5.Text = KeyUpDownChangeTextData(TextBox5.Text, e.KeyValue, 1, 100, 1, 5)
        End If
    End Sub
    Private Sub TextBox6_TextChanged(sender As Object, e As EventArgs) Handles TextBox6.TextChanged
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox6_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox6.MouseWheel
        If bStartUp = False Then
            TextBox6.Text = MouseWheelChangeTextData(TextBox6.Text, e.Delta, 0.1, 50, 0.1)
        End If
    End Sub
    Private Sub TextBox6_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox6.KeyUp
        If bStartUp = False Then
            TextBox6.Text = KeyUpDownChangeTextData(TextBox6.Text, e.KeyValue, 0.1, 100, 0.1, 1)
        End If
    End Sub
    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox7_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox7.MouseWheel
        If bStartUp = False Then
            TextBox7.Text = MouseWheelChangeTextData(TextBox7.Text, e.Delta, 1, 20, 1)
        End If
    End Sub
    Private Sub TextBox7_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox7.KeyUp
        If bStartUp = False Then
            TextBox7.Text = KeyUpDownChangeTextData(TextBox7.Text, e.KeyValue, 1, 20, 1, 5)
        End If
    End Sub
    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs) Handles TextBox8.TextChanged
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox8_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox8.MouseWheel
        If bStartUp = False Then
            TextBox8.Text = MouseWheelChangeTextData(TextBox8.Text, e.Delta, 0.01, 100, 0.01)
        End If
    End Sub
    Private Sub TextBox8_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox8.KeyUp
        If bStartUp = False Then
            TextBox8.Text = KeyUpDownChangeTextData(TextBox8.Text, e.KeyValue, 0.01, 100, 0.01, 1)
        End If
    End Sub
    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs) Handles TextBox9.TextChanged
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox9_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox9.MouseWheel
        If bStartUp = False Then
            ' Phase in units of pi, from -1 to 1, moving 0.005 per notch.
            TextBox9.Text = MouseWheelChangeTextData(TextBox9.Text, e.Delta, -1, 1, 0.005)
        End If
    End Sub
    Private Sub TextBox9_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox9.KeyUp
        If bStartUp = False Then
            TextBox9.Text = KeyUpDownChangeTextData(TextBox9.Text, e.KeyValue, -1, 1, 0.01, 0.25)
        End If
    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs)
        If bStartUp = False Then

        End If
    End Sub
    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs) Handles TextBox10.TextChanged
        If bStartUp = False Then
            bFlagShow = True
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox10_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox10.MouseWheel
        If bStartUp = False Then
            ' The sum-row weight per line stays within 0.01..1.
            TextBox10.Text = MouseWheelChangeTextData(TextBox10.Text, e.Delta, 0.01, 1, 0.01)
        End If
    End Sub
    Private Sub TextBox10_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox10.KeyUp
        If bStartUp = False Then
            TextBox10.Text = KeyUpDownChangeTextData(TextBox10.Text, e.KeyValue, 0.01, 1, 0.01, 0.1)
        End If
    End Sub

    Private Sub TextBox11_TextChanged(sender As Object, e As EventArgs) Handles TextBox11.TextChanged
        If bStartUp = False Then
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox11_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox11.MouseWheel
        If bStartUp = False Then
            TextBox11.Text = MouseWheelChangeTextData(TextBox11.Text, e.Delta, 0.01, 10, 0.01)
        End If
    End Sub
    Private Sub TextBox11_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox11.KeyUp
        If bStartUp = False Then
            TextBox11.Text = KeyUpDownChangeTextData(TextBox11.Text, e.KeyValue, 0.01, 10, 0.01, 0.1)
        End If
    End Sub

    Private Sub TextBox12_TextChanged(sender As Object, e As EventArgs) Handles TextBox12.TextChanged
        If bStartUp = False Then
            ' Keeps first + count - 1 ≤ total by raising the total. Example: first 23, count 5
            ' sets total to 27. Setting TextBox1 fires its own redraw. A window past line 100, the
            ' most that Total takes, is first cut back to end there.
            If Val(TextBox13.Text) + Val(TextBox12.Text) - 1 > 100 Then TextBox12.Text = CStr(101 - Val(TextBox13.Text))
            If Val(TextBox13.Text) + Val(TextBox12.Text) - 1 > Val(TextBox1.Text) Then
                MsgBox("全ライン数＞=表示先頭ライン番号+表示ライン数-1 です", MsgBoxStyle.OkOnly, "注意")
                TextBox1.Text = CStr(Val(TextBox12.Text) + Val(TextBox13.Text) - 1)
            End If
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox12_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox12.MouseWheel
        If bStartUp = False Then
            TextBox12.Text = MouseWheelChangeTextData(TextBox12.Text, e.Delta, 1, 100, 1)
        End If
    End Sub
    Private Sub TextBox12_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox12.KeyUp
        If bStartUp = False Then
            TextBox12.Text = KeyUpDownChangeTextData(TextBox12.Text, e.KeyValue, 1, 100, 1, 5)
        End If
    End Sub

    Private Sub TextBox13_TextChanged(sender As Object, e As EventArgs) Handles TextBox13.TextChanged
        If bStartUp = False Then
            If Val(TextBox13.Text) + Val(TextBox12.Text) - 1 > 100 Then TextBox13.Text = CStr(101 - Val(TextBox12.Text))
            If Val(TextBox13.Text) + Val(TextBox12.Text) - 1 > Val(TextBox1.Text) Then
                MsgBox("全ライン数＞=表示先頭ライン番号+表示ライン数-1 です", MsgBoxStyle.OkOnly, "注意")
                TextBox1.Text = CStr(Val(TextBox12.Text) + Val(TextBox13.Text) - 1)
            End If
            DrawPicture1()
        End If
    End Sub
    Private Sub TextBox13_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox13.MouseWheel
        If bStartUp = False Then
            TextBox13.Text = MouseWheelChangeTextData(TextBox13.Text, e.Delta, 1, 100, 1)
        End If
    End Sub
    Private Sub TextBox13_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox13.KeyUp
        If bStartUp = False Then
            TextBox13.Text = KeyUpDownChangeTextData(TextBox13.Text, e.KeyValue, 1, 100, 1, 5)
        End If
    End Sub

    Private Sub TextBox14_TextChanged(sender As Object, e As EventArgs) Handles TextBox14.TextChanged
        If bStartUp = False Then
            DrawPicture1()
        End If
    End Sub
    '表示スケール
    Private Sub TextBox14_MouseWheel(sender As Object, e As MouseEventArgs) Handles TextBox14.MouseWheel
        If bStartUp = False Then
            TextBox14.Text = MouseWheelChangeTextData(TextBox14.Text, e.Delta, 0.1, 10, 0.1)
        End If
    End Sub
    Private Sub TextBox14_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox14.KeyUp
        If bStartUp = False Then
            TextBox14.Text = KeyUpDownChangeTextData(TextBox14.Text, e.KeyValue, 0.1, 10, 0.1, 1)
        End If
    End Sub

    Private Sub TextBox100_TextChanged(sender As Object, e As EventArgs) Handles TextBox100.TextChanged

    End Sub
    Private Sub TextBox100_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles TextBox100.MouseDoubleClick
        If bStartUp = False Then
            ' Double-clicking moves the box half its size toward the clicked side on each axis; a
            ' click on the exact centre line does not move it on that axis.
            If e.X < TextBox100.Width / 2 Then
                TextBox100.Left -= TextBox100.Width / 2
            End If
            If e.X > TextBox100.Width / 2 Then
                TextBox100.Left += TextBox100.Width / 2
            End If
            If e.Y < TextBox100.Height / 2 Then
                TextBox100.Top -= TextBox100.Height / 2
            End If
            If e.Y > TextBox100.Height / 2 Then
                TextBox100.Top += TextBox100.Height / 2
            End If
        End If
    End Sub
    Private Sub GroupBox1_DoubleClick(sender As Object, e As EventArgs) Handles GroupBox1.DoubleClick
        If bStartUp = False Then
            ' Toggles the diagnostic box between 200 px below the plot top and the off-screen
            ' position.
            If TextBox100.Top = -1000 Then
                TextBox100.Top = PictureBox1.Top + 200
            Else
                TextBox100.Top = -1000
            End If
        End If
    End Sub
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
    ''' <summary>
    ''' Switching the envelope raises CheckedChanged on both buttons, so the plot is drawn twice.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If bStartUp = False Then
            DrawPicture1()
        End If
    End Sub
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If bStartUp = False Then
            DrawPicture1()
        End If
    End Sub
End Class
