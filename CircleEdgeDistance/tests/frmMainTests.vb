''' <summary>
''' Drives frmMain as a user would through Driver: StartMain opens it with the stub camera
''' configuration or with none, ChooseFile and Answers answer the dialogs a click opens, and checks
''' read display pixels, the numbers in txtResult and the message boxes gathered in Messages. Test
''' images from GrayBmp and Disc put discs of known centre and radius in place, so fitted values can
''' be checked against that geometry. A ChooseFile or Answers entry must be queued before the click
''' that opens its dialog, because answers are taken in the order the dialogs appear.
''' </summary>
Public Class frmMainTests
    Private Shared ReadOnly Pink As Integer = Color.FromArgb(255, 128, 128).ToArgb()
    Private Shared ReadOnly Bright As Integer = Color.FromArgb(200, 200, 200).ToArgb()

    ''' <summary>
    ''' DoEvents runs the window messages queued by the click before the test reads the screen or
    ''' Messages.
    ''' </summary>
    Private Shared Sub Click(ByVal button As Button)
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ' The numbers in txtResult: time, centre x and y, radius, nearest and farthest distance.
    Private Shared Function Results(ByVal form As frmMain) As Double()
        ' Only numbers with a decimal point match, so for a full result index 0 is the time, 1 and
        ' 2 the centre, 3 the radius, and 4 and 5 the nearest and farthest distances.
        Return Text.RegularExpressions.Regex.Matches(form.txtResult.Text, "\d+\.\d+").Cast(Of Text.RegularExpressions.Match).Select(Function(m) Double.Parse(m.Value)).ToArray()
    End Function

    ''' <summary>
    ''' Runs one measurement on a file with no camera open, setting each combo by index, and fails
    ''' if any message box appeared on the way.
    ''' </summary>
    Private Shared Function Execute(ByVal strBmp As String, Optional ByVal intEdgeColor As Integer = 2, Optional ByVal intStartPos As Integer = 0, Optional ByVal intEdgePoint As Integer = 0, Optional ByVal intOrigin As Integer = 1) As Double()
        Using form As frmMain = StartMain()
            ' Queued before the click, because the file dialog opens inside btnLoadImage's
            ' handler.
            ChooseFile(form.OpenFileDialog1, strBmp)
            Click(form.btnLoadImage)
            form.cmbEdgeColor.SelectedIndex = intEdgeColor
            form.cmbEdgeStartPos.SelectedIndex = intStartPos
            form.cmbEdgePoint.SelectedIndex = intEdgePoint
            form.cmbOrigin.SelectedIndex = intOrigin
            Click(form.btnExecute)
            Assert.Empty(Messages)
            Return Results(form)
        End Using
    End Function

    <Fact>
    Public Sub StartWithCameraDrawsFrameAndScanCircle()
        ' (370,245) is about 80 pixels from the centre that ExecuteFitsCircleAndMeasuresDistances
        ' fits on this frame, so it lies inside the bright disc.
        Using form As frmMain = StartMain(ConfFile)
            Assert.True(form.btnGrab.Enabled)
            Dim bmp As Bitmap = Screen(form)
            Assert.Equal(Bright, bmp.GetPixel(370, 245).ToArgb())
            Assert.Equal(Pink, bmp.GetPixel(350, 240).ToArgb())
            ' (290,120) is 120 above (290,240) and is pink in every test that keeps the first scan
            ' circle.
            Assert.Equal(Pink, bmp.GetPixel(290, 120).ToArgb())
            Assert.Empty(Messages)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithoutCameraOrWithBrokenOneWorksWithFilesOnly()
        Using form As frmMain = StartMain()
            Assert.False(form.btnGrab.Enabled)
            Assert.Equal(Pink, Screen(form).GetPixel(290, 120).ToArgb())
        End Using
        ' A configuration naming a missing file makes the camera fail to open: one message box,
        ' grab stays disabled, and files still load.
        Dim strConf As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(strConf, "missing.bmp")
        Using form As frmMain = StartMain(strConf)
            Assert.False(form.btnGrab.Enabled)
            Assert.Equal({"エラー:キャプチャボードのオープンに失敗しました｡ ErrCode = 3001" & vbCrLf & "画像ファイルのみの利用になります。"}, Messages)
            Assert.Equal(Pink, Screen(form).GetPixel(290, 120).ToArgb())
            ChooseFile(form.OpenFileDialog1, GrayBmp(Disc(100, 100, 50)))
            Click(form.btnLoadImage)
            Assert.Equal(Bright, Screen(form).GetPixel(100, 100).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub GrabDrawsNewFrameAndReportsFailure()
        ' The first frame has its disc at (290,240); the frame file is then overwritten with a
        ' disc at (100,100), so a bright (100,100) and a dark (370,245) prove grab read the new
        ' file. Deleting the file makes the next grab fail with one message.
        Dim strFrame As String = GrayBmp(Disc(290, 240, 100))
        Dim strConf As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(strConf, strFrame)
        Using form As frmMain = StartMain(strConf)
            IO.File.Copy(GrayBmp(Disc(100, 100, 50)), strFrame, True)
            Click(form.btnGrab)
            Assert.Equal(Bright, Screen(form).GetPixel(100, 100).ToArgb())
            Assert.NotEqual(Bright, Screen(form).GetPixel(370, 245).ToArgb())
            IO.File.Delete(strFrame)
            Click(form.btnGrab)
            Assert.Equal({"エラー:ビデオの取込に失敗しました｡ErrCode=3003"}, Messages)
        End Using
    End Sub

    <Fact>
    Public Sub LoadImageDrawsGrayBmpResetsOtherAndReportsFailure()
        Dim strColour As String = IO.Path.GetTempFileName() & ".bmp"
        Dim strBroken As String = IO.Path.GetTempFileName() & ".bmp"
        ' A new 8x8 Bitmap saves as a colour BMP, which is rejected; the image is then reset to
        ' 8-bit 512x480 and shows black. A file holding only "BM" fails to read, adding the second
        ' message.
        Using bmp As New Bitmap(8, 8)
            bmp.Save(strColour, Imaging.ImageFormat.Bmp)
        End Using
        IO.File.WriteAllText(strBroken, "BM")
        Using form As frmMain = StartMain(ConfFile)
            ChooseFile(form.OpenFileDialog1, GrayBmp(Disc(100, 100, 50)))
            Click(form.btnLoadImage)
            Assert.Equal(Bright, Screen(form).GetPixel(100, 100).ToArgb())
            ChooseFile(form.OpenFileDialog1, strColour)
            Click(form.btnLoadImage)
            Assert.Equal({8, 0, 512, 480}, {form.AxFvxImage1.BitPerPixel, form.AxFvxImage1.ImageType, form.AxFvxImage1.ImageWidth, form.AxFvxImage1.ImageHeight})
            Assert.Equal(Color.Black.ToArgb(), Screen(form).GetPixel(370, 245).ToArgb())
            ChooseFile(form.OpenFileDialog1, strBroken)
            Click(form.btnLoadImage)
            Assert.Equal({"error:8bitグレイの画像ではありません", "読み込み失敗:読込みに失敗しました。(ErrCode=2001)"}, Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SaveImageWritesBmpThatLoadsBackAndReportsFailure()
        Dim strPath As String = IO.Path.GetTempFileName() & ".bmp"
        Using form As frmMain = StartMain(ConfFile)
            ChooseFile(form.SaveFileDialog1, strPath)
            Click(form.btnSaveImage)
            ' Saving with nothing loaded writes the grabbed stub frame, which must match
            ' camera.bmp byte for byte.
            Assert.Equal(IO.File.ReadAllBytes(IO.Path.ChangeExtension(ConfFile, "bmp")), IO.File.ReadAllBytes(strPath))
            ' A folder that does not exist makes the save fail with one message.
            ChooseFile(form.SaveFileDialog1, "/nonexistent/a.bmp")
            Click(form.btnSaveImage)
            Assert.Equal({"保存失敗:保存に失敗しました。(ErrCode=2002)"}, Messages)
        End Using
    End Sub

    <Fact>
    Public Sub SetEdgeScanCircleMovesCircleOnOkAndKeepsItOnCancel()
        Using form As frmMain = StartMain()
            ' Cancel leaves the first circle in place, so (290,120) is still pink.
            Answers.Enqueue(Sub(dialog) Press(dialog, "btnCancel"))
            Click(form.btnSetEdgeScanCircle)
            Assert.Equal(Pink, Screen(form).GetPixel(290, 120).ToArgb())
            Answers.Enqueue(Sub(dialog)
                                dialog.Controls.Find("txtX", True)(0).Text = "250"
                                dialog.Controls.Find("txtY", True)(0).Text = "200"
                                dialog.Controls.Find("txtRadius", True)(0).Text = "80"
                                Press(dialog, "btnOK")
                            End Sub)
            Click(form.btnSetEdgeScanCircle)
            Dim bmp As Bitmap = Screen(form)
            Assert.Equal(Pink, bmp.GetPixel(300, 200).ToArgb())
            ' (250,120) is 80 above the new centre (250,200), so on the new circle; (290,120), on
            ' the old one, is no longer pink.
            Assert.Equal(Pink, bmp.GetPixel(250, 120).ToArgb())
            Assert.NotEqual(Pink, bmp.GetPixel(290, 120).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ReDrawDrawsTheGivenNumberOfScanLines()
        Using form As frmMain = StartMain()
            ' With four lines, (290,300), 60 below the centre, is on a line, while (369,250) is
            ' off all four.
            form.txtLineNum.Text = "4"
            Click(form.btnReDraw)
            Dim bmp As Bitmap = Screen(form)
            Assert.Equal(Pink, bmp.GetPixel(290, 300).ToArgb())
            Assert.NotEqual(Pink, bmp.GetPixel(369, 250).ToArgb())
        End Using
    End Sub

    <Theory>
    <InlineData("", "0", "50", "値が不正です")>
    <InlineData("-1", "0", "50", "閾値は 0～200 の間で設定してください")>
    <InlineData("201", "0", "50", "閾値は 0～200 の間で設定してください")>
    <InlineData("70", "-1", "50", "片幅は0以上で設定してください")>
    <InlineData("70", "0", "0", "検出線数は1～360の間で設定してください")>
    <InlineData("70", "0", "361", "検出線数は1～360の間で設定してください")>
    <InlineData("0", "0", "1", Nothing)>
    <InlineData("200", "0", "360", Nothing)>
    Public Sub ReDrawChecksEachValueAndItsBounds(ByVal strThreshold As String, ByVal strLineWidth As String, ByVal strLineNum As String, ByVal strMessage As String)
        ' Bounds checked: threshold 0 to 200, half-width 0 or more, line count 1 to 360; the last
        ' two rows sit on those bounds and give no message. ClearOverlay first means a pink
        ' (350,240) appears only if the redraw ran, so invalid input must leave the overlay empty.
        Using form As frmMain = StartMain()
            form.txtThreshold.Text = strThreshold
            form.txtLineWidth.Text = strLineWidth
            form.txtLineNum.Text = strLineNum
            form.AxFvxDisplayEx1.ClearOverlay()
            Click(form.btnReDraw)
            Assert.Equal(If(strMessage Is Nothing, {}, {"エラー:" & strMessage}), Messages)
            Assert.Equal(strMessage Is Nothing, Screen(form).GetPixel(350, 240).ToArgb() = Pink)
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteFitsCircleAndMeasuresDistances()
        Using form As frmMain = StartMain(ConfFile)
            ' The stub frame gives a centre near (290,240) and radius near 100, so the nearest and
            ' farthest distances bracket 100; (290,140), 100 above the centre, is on the fitted
            ' circle drawn in blue.
            Click(form.btnExecute)
            Dim dblResults() As Double = Results(form)
            Assert.Equal(6, dblResults.Length)
            Assert.InRange(dblResults(1), 289.5, 290.5)
            Assert.InRange(dblResults(2), 239.5, 240.5)
            Assert.InRange(dblResults(3), 99, 101)
            Assert.InRange(dblResults(4), 99, 100)
            Assert.InRange(dblResults(5), 100, 101)
            Assert.Equal(Color.FromArgb(0, 0, 255).ToArgb(), Screen(form).GetPixel(290, 140).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub ExecuteReportsBadWeightTooFewEdgesAndFittingErrors()
        Using form As frmMain = StartMain(ConfFile)
            ' An empty weight is rejected by the form itself; "0" and "0.001" pass that check and
            ' fail later in fitting, giving the two coded messages.
            For Each strWeight As String In {"", "0", "0.001"}
                form.txtWeight.Text = strWeight
                Click(form.btnExecute)
            Next
            Assert.Equal({"エラー:重みの値が不正です", "エラー:パラメータが違います。 (1605)", "エラー:計算不可能です。 (1650)"}, Messages)
        End Using
        ' With no camera and no file loaded, no edges are found.
        Using form As frmMain = StartMain()
            Click(form.btnExecute)
            Assert.Equal({"エッジ検出:エッジが少なすぎます"}, Messages)
        End Using
    End Sub

    <Fact>
    Public Sub BasePointChoiceChangesDistancesOnOffCentreDisc()
        ' The disc is centred at (300,240) while the scan centre is (290,240). Measured from the
        ' scan centre (origin 0) the distances are 100 - 10 = 90 and 100 + 10 = 110; from the
        ' fitted centre (origin 1) both are about 100.
        Dim strBmp As String = GrayBmp(Disc(300, 240, 100))
        Dim dblScanCentre() As Double = Execute(strBmp, intOrigin:=0)
        Assert.InRange(dblScanCentre(4), 89, 91)
        Assert.InRange(dblScanCentre(5), 109, 111)
        Dim dblFitted() As Double = Execute(strBmp, intOrigin:=1)
        Assert.InRange(dblFitted(4), 99, 100)
        Assert.InRange(dblFitted(5), 100, 101)
    End Sub

    ' A ring: gray 100 inside radius 50, 200 out to radius 100, 40 beyond.
    <Theory>
    <InlineData(2, 0, 0, 100)>
    <InlineData(2, 0, 1, 50)>
    <InlineData(2, 1, 1, 100)>
    <InlineData(1, 0, 0, 50)>
    <InlineData(0, 1, 0, 50)>
    Public Sub EdgeSettingsChooseWhichEdgeIsFound(ByVal intEdgeColor As Integer, ByVal intStartPos As Integer, ByVal intEdgePoint As Integer, ByVal dblRadius As Double)
        ' Each row's expected radius shows whether the settings find the inner boundary at 50 or
        ' the outer one at 100.
        Dim strBmp As String = GrayBmp(Function(x, y) If((x - 290) ^ 2 + (y - 240) ^ 2 <= 2500, 100, Disc(290, 240, 100)(x, y)))
        Assert.InRange(Execute(strBmp, intEdgeColor, intStartPos, intEdgePoint)(3), dblRadius - 1, dblRadius + 1)
    End Sub

    <Fact>
    Public Sub RobustFitIgnoresOneOutlyingEdge()
        ' A dark dot of radius 3 at (350,240) sits 60 from the centre, so one line finds an edge
        ' near 57, giving the nearest distance 55 to 58, while centre and radius still match the
        ' disc, so the fit set that edge aside.
        Dim strBmp As String = GrayBmp(Function(x, y) If((x - 350) ^ 2 + (y - 240) ^ 2 <= 9, 40, Disc(290, 240, 100)(x, y)))
        Dim dblResults() As Double = Execute(strBmp, intEdgePoint:=1)
        Assert.InRange(dblResults(4), 55, 58)
        Assert.InRange(dblResults(1), 289, 291)
        Assert.InRange(dblResults(2), 239, 241)
        Assert.InRange(dblResults(3), 99, 101)
    End Sub

    <Fact>
    Public Sub IntegerBoxesTakeDigitsAndBackspaceAndWeightAlsoDot()
        ' Needs no dialogs, so the form is made without StartMain and never shown.
        Using form As New frmMain
            For Each box As TextBox In {form.txtThreshold, form.txtLineWidth, form.txtLineNum, form.txtWeight}
                For Each chKey As Char In "5" & vbBack & "a.-"
                    Dim e As New KeyPressEventArgs(chKey)
                    ' Calls the protected OnKeyPress to raise KeyPress directly. Digits and
                    ' backspace pass; letters and "-" are refused; "." passes only in txtWeight.
                    GetType(TextBox).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {e})
                    Assert.Equal(Not (Char.IsDigit(chKey) Or chKey = vbBack Or (chKey = "."c And box Is form.txtWeight)), e.Handled)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DisplayFollowsWindowSize()
        Using form As frmMain = StartMain()
            form.Size = New Size(900, 700)
            ' The display keeps 20 pixels of margin on the right and 55 at the bottom as the
            ' window grows.
            Assert.Equal(New Size(form.Width - form.AxFvxDisplayEx1.Left - 20, form.Height - form.AxFvxDisplayEx1.Top - 55), form.AxFvxDisplayEx1.Size)
        End Using
    End Sub

    <Fact>
    Public Sub CloseClosesOpenedCamera()
        Dim form As frmMain = StartMain(ConfFile)
        form.Close()
        ' After Close, grabbing into the image throws, showing the camera was closed.
        Assert.ThrowsAny(Of Exception)(Sub() form.AxFvxVideo1.GrabSync(form.AxFvxImage1.GetOcx()))
    End Sub

    <Fact>
    Public Sub ErrorCodesMapToTheirMessages()
        Using form As New frmMain
            ' The two mappings cover different code ranges: 1605 is unknown to the edge mapping
            ' but is a parameter error for the calculation mapping, and 4005 the other way round.
            Assert.Equal({"エラー無し", "パラメータが違います｡", "引数の型が違います｡", "引数にNULLが指定されています｡", "処理領域が指定されていません｡", "不明なエラー"},
                         {0, 4005, 4006, 4007, 4013, 1605}.Select(AddressOf form.GetEdgeErrMesg))
            Assert.Equal({"エラー無し", "パラメータが違います。", "引数の型が違います。", "引数にNULLが指定されています。", "メモリの確保に失敗しました。", "計算不可能です。", "不明なエラー"},
                         {0, 1605, 1606, 1607, 1610, 1650, 4005}.Select(AddressOf form.GetCalcDataErrMesg))
        End Using
    End Sub
End Class
