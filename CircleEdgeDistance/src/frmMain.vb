' Measures a circular part in an 8-bit grayscale image: edges are searched along lines running out
' from the centre of a user-set scan circle, a circle is fitted to the edge points, and the
' nearest and farthest edge distances from a chosen origin are reported. The image comes from a
' capture device opened at load or from a bitmap file, and every drawing goes onto the display's
' overlay. The shared circle in m_EdgeScanCircle is seeded at load, can be replaced through the
' region dialog, and is read by both the scan-line preview and the measurement. ApplyChanges must
' succeed before either of them, because it copies the text-box and combo-box settings into the
' edge control, and both rely on its LineNum.
Imports FVDATASLib

Public Class frmMain
    ''' <summary>
    ''' True only after OpenDevice succeeds. FormClosed reads it to decide whether CloseDevice is
    ''' needed.
    ''' </summary>
    Private m_blnVideoOpened As Boolean
    Private m_strVideoConfFilePath As String
    ''' <summary>
    ''' Centre and radius of the scan circle. It is used as the region passed to edge detection and
    ''' as the base of every scan line drawn.
    ''' </summary>
    Private m_EdgeScanCircle As New FvCircle
    ''' <summary>
    ''' Starting folder for both the open and save dialogs, taken from the working directory at
    ''' load.
    ''' </summary>
    Private m_strDirectory As String


    ''' <summary>
    ''' Fills the option lists and sets up video capture when a config file is chosen. Every path
    ''' then ends at CreateDisplay, which draws the image and previews the default scan circle.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim W_frmSelectVideoConfFile As New frmSelectVideoConfFile
        Dim W_frmLicence As New frmLicence

        Dim errNumber As Integer

        'エッジ検出設定コンボボックスに各項目を表示
        cmbEdgeColor.Items.Add("白→黒")
        cmbEdgeColor.Items.Add("黒→白")
        cmbEdgeColor.Items.Add("無極性")
        ' ApplyChanges passes each combo's SelectedIndex straight to the edge control. The order
        ' the items are added in therefore fixes the number sent, and index 2 here is the third
        ' item.
        cmbEdgeColor.SelectedIndex = 2
        cmbEdgePoint.Items.Add("最大点")
        cmbEdgePoint.Items.Add("最初の点")
        cmbEdgePoint.SelectedIndex = 0
        cmbEdgeStartPos.Items.Add("中心→外周")
        cmbEdgeStartPos.Items.Add("外周→中心")
        cmbEdgeStartPos.SelectedIndex = 0

        '画像基点選択コンボボックスに各項目を表示
        cmbOrigin.Items.Add("検出円の中心")
        cmbOrigin.Items.Add("エッジから求めた円の中心")
        ' Index 1 makes the fitted circle's centre the default origin for the distance measurement
        ' in btnExecute_Click.
        cmbOrigin.SelectedIndex = 1

        ' Flag に初期値を設定
        m_blnVideoOpened = False

        'デフォルトはキャプチャできない状態にしとく
        btnGrab.Enabled = False

        'イメージファイルの読み込み・書込み用のデフォルトディレクトリの指定
        m_strDirectory = System.IO.Directory.GetCurrentDirectory()


        'ビデオ画像の設定
        If W_frmLicence.ShowDialog() = DialogResult.Yes Then
            m_strVideoConfFilePath = ""
            'ビデオコンフィグファイルの場所を聞く
            If W_frmSelectVideoConfFile.ShowDialog() = DialogResult.OK Then
                m_strVideoConfFilePath = W_frmSelectVideoConfFile.strVideoConfFilePath
            End If
            ' An empty path, either from cancelling the dialog or from an empty selection, skips
            ' the device entirely. Capture then stays disabled and only image files can be used.
            If m_strVideoConfFilePath.Length <> 0 Then
                'ビデオ画像の設定
                AxFvxVideo1.VideoConfFile = m_strVideoConfFilePath

                'デバイスのオープン
                Try
                    AxFvxVideo1.OpenDevice()
                Catch ex As Exception
                    Call AxFvxVideo1.GetErrReport(errNumber)
                    ' ビデオ デバイスをオープンできません｡
                    MsgBox("キャプチャボードのオープンに失敗しました｡ ErrCode = " & errNumber.ToString & vbCrLf & _
                                "画像ファイルのみの利用になります。", vbOKOnly + vbExclamation, "エラー")
                    ' Leaving here skips setting m_blnVideoOpened, so CloseDevice is never called
                    ' for a device that did not open.
                    GoTo CreateDisplay
                End Try

                ' Set once the device is open, so that it is closed even when the first capture fails.
                m_blnVideoOpened = True

                'キャプチャーするイメージを変更
                System.Threading.Thread.Sleep(350)
                ' The image object is resized to the capture size before each grab, so that
                ' GrabSync writes into a buffer that fits.
                AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx())

                '同期キャプチャ　(標準)
                Try
                    AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx())
                Catch ex As Exception
                    AxFvxVideo1.GetErrReport(errNumber)
                    ' ビデオが取込みができません｡
                    MsgBox("ビデオの取込に失敗しました｡ ErrCode = " & errNumber.ToString & vbCrLf & _
                                        "画像ファイルのみの利用になります。", vbOKOnly + vbExclamation, "エラー")
                    ' The device stays open and flagged, but btnGrab stays disabled because a
                    ' failed first grab jumps past the line that enables it.
                    GoTo CreateDisplay
                End Try

                'キャプチャできる状態にする
                btnGrab.Enabled = True
            End If
        Else
            End
        End If

CreateDisplay:
        'ディスプレイ生成
        AxFvxDisplayEx1.CreateDisplay()
        AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)

        '初期値設定(円の中心と半径) 
        m_EdgeScanCircle.x = 290
        m_EdgeScanCircle.y = 240
        m_EdgeScanCircle.radius = 120

        ' The return value is ignored here. If a text box holds invalid text at startup, the edge
        ' control keeps its earlier settings and the preview uses its existing LineNum.
        Call ApplyChanges()
        DrawEdgeScanLine()

    End Sub

    ''' <summary>
    ''' Makes the display fill the form, leaving fixed margins of 20 on the right and 55 at the
    ''' bottom. For example, a form 800 wide with the display at Left 10 gives a width of 770. A
    ''' minimized window is skipped, so its small size is never applied.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim W_DisplaySize As System.Drawing.Size

        'Form のサイズが変わるとき
        If Me.WindowState = FormWindowState.Normal Or _
                 Me.WindowState = FormWindowState.Maximized Then
            W_DisplaySize = New System.Drawing.Size

            '横幅をFormにあわせる
            W_DisplaySize.Width = Me.Width - AxFvxDisplayEx1.Left - 20
            '縦幅をFormにあわせる
            W_DisplaySize.Height = Me.Height - AxFvxDisplayEx1.Top - 55
            'DisplayExの幅を再設定
            AxFvxDisplayEx1.Size = W_DisplaySize

        End If

    End Sub


    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' CloseDevice is called only when the flag shows the device was opened.
        If m_blnVideoOpened = True Then
            Call AxFvxVideo1.CloseDevice()
        End If
    End Sub


    ''' <summary>
    ''' This button is enabled only after the device opened and the first grab at load worked. On
    ''' failure the previous image remains on screen.
    ''' </summary>
    Private Sub btnGrab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrab.Click
        Dim errNumber As Integer

        'キャプチャーするイメージを変更
        AxFvxVideo1.ChangeImageSize(AxFvxImage1.GetOcx())

        '同期キャプチャ　(標準)
        Try
            AxFvxVideo1.GrabSync(AxFvxImage1.GetOcx())
        Catch ex As Exception
            AxFvxVideo1.GetErrReport(errNumber)
            ' ビデオが取込みができません｡
            MsgBox("ビデオの取込に失敗しました｡ErrCode=" & errNumber.ToString, vbOKOnly + vbExclamation, "エラー")
            Exit Sub
        End Try

        AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)
    End Sub

    Private Sub btnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
        'デフォルトのフォルダを設定
        OpenFileDialog1.InitialDirectory = m_strDirectory
        '[ファイルの種類]に表示されるオプションを設定する
        OpenFileDialog1.Filter = _
        "bitmap file(*.bmp)|*.bmp"

        OpenFileDialog1.DefaultExt = "*.bmp"

        ' Cancelling the dialog leaves the current image unchanged.
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        'OKボタンがクリックされたとき、選択されたファイル名を表示する
        Dim errNumber As Integer
        If Not (OpenFileDialog1.FileName.Length = 0) Then

            'イメージファイルパスをFvxFileAccessに渡す
            AxFvxFileAccess1.FilePath = OpenFileDialog1.FileName

            'ファイル⇒FvxImageオブジェクトへのイメージデータの読込み
            Try
                AxFvxFileAccess1.LoadBitmap(AxFvxImage1.GetOcx())
            Catch ex As Exception
                AxFvxFileAccess1.GetErrReport(errNumber)
                MsgBox("読込みに失敗しました。(ErrCode=" & errNumber.ToString & ")", vbOKOnly + vbExclamation, "読み込み失敗")
                Exit Sub
            End Try

            ' A file that is not 8-bit monochrome is rejected. After the warning, the image object
            ' is reset to an 8-bit monochrome buffer of 512 x 480, and that buffer is what gets
            ' drawn.
            If AxFvxImage1.BitPerPixel <> 8 Or AxFvxImage1.ImageType <> FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_TYPE_MONOCHROME Then
                MsgBox("8bitグレイの画像ではありません", vbOKOnly, "error")
                AxFvxImage1.BitPerPixel = 8
                AxFvxImage1.ImageType = FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_TYPE_MONOCHROME
                AxFvxImage1.ImageWidth = 512
                AxFvxImage1.ImageHeight = 480

            End If
            AxFvxDisplayEx1.DrawImage(AxFvxImage1.GetOcx)

        End If
    End Sub

    Private Sub btnSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveImage.Click

        'デフォルトのフォルダを設定
        SaveFileDialog1.InitialDirectory = m_strDirectory
        '[ファイルの種類]に表示されるオプションを設定する
        SaveFileDialog1.Filter = _
        "bitmap file(*.bmp)|*.bmp"

        SaveFileDialog1.DefaultExt = "*.bmp"

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        Dim errNumber As Integer
        If Not (SaveFileDialog1.FileName.Length = 0) Then

            'イメージファイルパスをFvxFileAccessに渡す
            AxFvxFileAccess1.FilePath = SaveFileDialog1.FileName

            'FvxImageオブジェクト⇒ファイルへのイメージデータの書込み
            Try
                AxFvxFileAccess1.SaveBitmap(AxFvxImage1.GetOcx())
            Catch ex As Exception
                AxFvxFileAccess1.GetErrReport(errNumber)
                MsgBox("保存に失敗しました。(ErrCode=" & errNumber.ToString & ")", vbOKOnly + vbExclamation, "保存失敗")
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Opens the interactive region dialog on the current image, seeded with the current scan
    ''' circle and limited to circle mode.
    ''' </summary>
    Private Sub btnSetEdgeScanCircle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetEdgeScanCircle.Click
        Dim intExitCode As Integer

        AxFvxROI1.SetCircle(m_EdgeScanCircle)

        AxFvxROI1.UseCircle = True
        AxFvxROI1.UsePoint = False
        AxFvxROI1.UseRectangle = False

        'ユーザー入力開始 
        Call AxFvxROI1.MakeROIDialog(AxFvxImage1.GetOcx(), intExitCode)

        ' The circle is replaced only when the dialog ends with code 1 and holds a valid circle.
        ' Any other outcome leaves m_EdgeScanCircle unchanged.
        If intExitCode = 1 And AxFvxROI1.CheckCircle = 1 Then  '正常終了時
            Call AxFvxROI1.GetCircle(m_EdgeScanCircle)

            '設定値を反映し、実行画像を表示
            Call ApplyChanges()
            DrawEdgeScanLine()
        End If
    End Sub

    ''' <summary>
    ''' The preview is redrawn only when every parameter validates.
    ''' </summary>
    Private Sub btnReDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReDraw.Click
        If ApplyChanges() = -1 Then
            Exit Sub
        End If
        DrawEdgeScanLine()

    End Sub

    ''' <summary>
    ''' Clears the overlay and draws the scan circle plus LineNum radial segments from its centre,
    ''' spaced evenly around a full turn. With LineNum 4 and the default circle, the step is pi/2
    ''' and the end points are (410,240), (290,360), (170,240) and (290,120).
    ''' </summary>
    Private Sub DrawEdgeScanLine()
        Dim dblStep As Double
        Dim i As Integer
        Dim ScanLine As New FvLineSegment

        AxFvxDisplayEx1.ClearOverlay()

        ' The pen colour stays set on the display, so the circle and every scan line drawn after
        ' this use it.
        AxFvxDisplayEx1.PenColor = Color.FromArgb(255, 128, 128)

        '円を描画
        AxFvxDisplayEx1.DrawData(0, m_EdgeScanCircle)

        '検出線を描画
        ScanLine.xs = m_EdgeScanCircle.x
        ScanLine.ys = m_EdgeScanCircle.y

        dblStep = 2 * Math.PI / AxFvxEdge1.LineNum

        For i = 0 To AxFvxEdge1.LineNum - 1

            ScanLine.xe = ScanLine.xs + Math.Cos(dblStep * i) * m_EdgeScanCircle.radius
            ScanLine.ye = ScanLine.ys + Math.Sin(dblStep * i) * m_EdgeScanCircle.radius
            AxFvxDisplayEx1.DrawData(0, ScanLine)
        Next

    End Sub

    ''' <summary>
    ''' Draws an X made of the two diagonals of a 10 x 10 square centred on the point, in the
    ''' current pen colour. For (100, 50) the two segments are (95,45)-(105,55) and
    ''' (105,45)-(95,55).
    ''' </summary>
    Private Sub DrawCrossMark(ByVal dbl_x As Double, ByVal dbl_y As Double)
        ''''''''''''''''''''''''''''''''''''''''''''''
        '',.+、+,.
        ' +、+.,+
        ',.+　　　+,.
        ' +、+.,+
        '',.+、+,.
        '''''''''''''''''''''''''''''''''''''''''''''''
        '引数 : dbl_x ( X 座標 ) 
        '     : dbl_y ( Y 座標 ) 

        Dim w_LineSegment As New FvLineSegment

        w_LineSegment.xs = dbl_x - 5
        w_LineSegment.ys = dbl_y - 5
        w_LineSegment.xe = dbl_x + 5
        w_LineSegment.ye = dbl_y + 5

        AxFvxDisplayEx1.DrawData(0, w_LineSegment)

        w_LineSegment.xs = dbl_x + 5
        w_LineSegment.ys = dbl_y - 5
        w_LineSegment.xe = dbl_x - 5
        w_LineSegment.ye = dbl_y + 5

        AxFvxDisplayEx1.DrawData(0, w_LineSegment)

    End Sub


    ''' <summary>
    ''' Returns 0 when threshold, half-width, line count and the three combo choices are all
    ''' applied, and -1 on the first failure. Each value is written to the edge control as soon as
    ''' it passes its check, so a later failure leaves the earlier values already applied.
    ''' </summary>
    Private Function ApplyChanges() As Integer
        'パラメタが正しく入力されていればOCXに値を代入する
        Dim setParam(3) As Integer

        ApplyChanges = -1

        Try
            ' Integer.Parse throws on empty or non-numeric text, for example a box the user has
            ' cleared. All three boxes are parsed before any value is applied.
            setParam(0) = Integer.Parse(txtThreshold.Text)
            setParam(1) = Integer.Parse(txtLineWidth.Text)
            setParam(2) = Integer.Parse(txtLineNum.Text)

        Catch ex As Exception
            MsgBox("値が不正です", vbOKOnly + vbExclamation, "エラー")
            Exit Function
        End Try

        If setParam(0) < 0 Or setParam(0) > 200 Then
            MsgBox("閾値は 0～200 の間で設定してください", vbOKOnly + vbExclamation, "エラー")
            Exit Function
        End If
        AxFvxEdge1.Thresh = setParam(0)

        If setParam(1) < 0 Then
            MsgBox("片幅は0以上で設定してください", vbOKOnly + vbExclamation, "エラー")
            Exit Function
        End If
        AxFvxEdge1.LineWidth = setParam(1)

        ' Line count must be 1 to 360. This range also keeps the 2*pi/LineNum step in
        ' DrawEdgeScanLine finite and positive.
        If setParam(2) < 1 Or setParam(2) > 360 Then
            MsgBox("検出線数は1～360の間で設定してください", vbOKOnly + vbExclamation, "エラー")
            Exit Function
        End If
        AxFvxEdge1.LineNum = setParam(2)

        AxFvxEdge1.EdgeColor = cmbEdgeColor.SelectedIndex
        AxFvxEdge1.StartPosition = cmbEdgeStartPos.SelectedIndex
        AxFvxEdge1.EdgePoint = cmbEdgePoint.SelectedIndex

        Return 0

    End Function

    ''' <summary>
    ''' Runs the whole measurement: validate settings, detect edges on the scan circle, fit a circle
    ''' to them, then find the nearest and farthest edge points from the chosen origin. The overlay
    ''' and the result text are cleared first, so a run that fails part-way leaves only what was
    ''' drawn before it stopped.
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click

        Dim w_PointGroup As New FvPointGroup
        Dim w_edge_num As Integer
        Dim errNumber As Integer
        Dim i As Integer
        Dim dbl_dist As Double
        Dim dbl_max_len As Double
        Dim dbl_min_len As Double
        Dim int_max_index As Integer
        Dim int_min_index As Integer
        Dim dblExecutionTime As Double

        Dim w_FvCircle_Edge As New FvCircle
        Dim EdgeVectorLines As New FvLineSegment
        Dim EdgeBasePoint As New FvPoint


        AxFvxDisplayEx1.ClearOverlay()
        txtResult.Text = ""

        If ApplyChanges() = -1 Then
            Exit Sub
        End If

        Dim dblRobustWeight As Double
        Try
            ' The robust-fit weight is read only here. Double.Parse rejects text such as a second
            ' decimal point, which the key filter does not block.
            dblRobustWeight = Double.Parse(txtWeight.Text)

        Catch ex As Exception
            MsgBox("重みの値が不正です", vbOKOnly + vbExclamation, "エラー")
            Exit Sub
        End Try


        '検出円を描画
        AxFvxDisplayEx1.PenColor = Color.FromArgb(255, 128, 128)
        AxFvxDisplayEx1.DrawData(0, m_EdgeScanCircle)
        '十字マークの描画(円の中心点)
        DrawCrossMark(m_EdgeScanCircle.x, m_EdgeScanCircle.y)


        ' Timing starts after validation and after drawing the scan circle. It covers detection,
        ' fitting, distance search and their drawing.
        AxFvxPerformanceCounter1.StartCount()

        'エッジ検出処理実行
        Try
            AxFvxEdge1.Execute(AxFvxImage1.GetOcx(), m_EdgeScanCircle, w_edge_num)
        Catch ex As Exception
            AxFvxEdge1.GetErrReport(errNumber)
            MsgBox(GetEdgeErrMesg(errNumber) & " (" & errNumber.ToString & ")", _
                    vbOKOnly + vbExclamation, "エラー")
            Exit Sub
        End Try

        AxFvxDisplayEx1.PenColor = Color.FromArgb(0, 0, 255)

        'エッジの座標を取得
        AxFvxEdge1.GetResult(0, w_PointGroup)

        '検出円の計算
        Try
            AxFvxCalcData1.SetPoint(0, w_PointGroup)

            For i = 0 To w_PointGroup.Count - 1
                DrawCrossMark(w_PointGroup.Item(i).x, w_PointGroup.Item(i).y)
            Next
            ' A circle fit needs at least three points. Checking here also guarantees that Item(0)
            ' exists for the distance search below.
            If w_PointGroup.Count > 2 Then
                AxFvxCalcData1.CalcCircle_Robust(w_PointGroup.Count, dblRobustWeight)
                AxFvxCalcData1.CalcCircle_GetResult(w_FvCircle_Edge)

                '検出円の描画
                AxFvxDisplayEx1.DrawData(0, w_FvCircle_Edge)

                '十字マークの描画(円の中心点)
                DrawCrossMark(w_FvCircle_Edge.x, w_FvCircle_Edge.y)

                ' 計算結果の表示
                txtResult.Text = "円中心 : ( " & Format(w_FvCircle_Edge.x, "0.0") & " , " & Format(w_FvCircle_Edge.y, "0.0") & " )" & vbCrLf & _
                "円半径 : " & Format(w_FvCircle_Edge.radius, "0.0")
            Else
                MsgBox("エッジが少なすぎます", vbOKOnly + vbExclamation, "エッジ検出")
                Exit Sub
            End If
        Catch ex As Exception
            AxFvxCalcData1.GetErrReport(errNumber)
            ' A code of 0 means the exception did not come from the calculation control, so the VB
            ' Err object's number and description are shown instead.
            If errNumber <> 0 Then
                MsgBox(GetCalcDataErrMesg(errNumber) & " (" & errNumber.ToString & ")", _
                        vbOKOnly + vbExclamation, "エラー")
            Else
                MsgBox(Err.Number & " : " & Err.Description, _
                        vbOKOnly + vbExclamation, "エラー")
            End If
            Exit Sub
        End Try


        'エッジ検出 - 円中心 間の距離を計算
        If cmbOrigin.SelectedIndex = 0 Then
            EdgeBasePoint.x = m_EdgeScanCircle.x
            EdgeBasePoint.y = m_EdgeScanCircle.y
        Else
            EdgeBasePoint.x = w_FvCircle_Edge.x
            EdgeBasePoint.y = w_FvCircle_Edge.y
        End If

        ' Point 0 seeds both the maximum and the minimum, which is why both indices can start at 0
        ' and the loop starts at 1.
        dbl_dist = Math.Sqrt(((EdgeBasePoint.x - w_PointGroup.Item(0).x) ^ 2 + (EdgeBasePoint.y - w_PointGroup.Item(0).y) ^ 2))

        dbl_max_len = dbl_dist
        dbl_min_len = dbl_dist

        For i = 1 To w_PointGroup.Count - 1
            dbl_dist = Math.Sqrt(((EdgeBasePoint.x - w_PointGroup.Item(i).x) ^ 2 + (EdgeBasePoint.y - w_PointGroup.Item(i).y) ^ 2))
            ' The comparisons are strict, so on a tie the earliest point is kept. Distances of 10,
            ' 12 and 9 give a maximum at index 1 and a minimum at index 2.
            If dbl_max_len < dbl_dist Then
                dbl_max_len = dbl_dist
                int_max_index = i
            End If
            If dbl_min_len > dbl_dist Then
                dbl_min_len = dbl_dist
                int_min_index = i
            End If
        Next

        ' 円中心点 - 最大距離線分の描画
        AxFvxDisplayEx1.PenColor = Color.FromArgb(255, 196, 0)
        EdgeVectorLines.xs = EdgeBasePoint.x
        EdgeVectorLines.ys = EdgeBasePoint.y
        EdgeVectorLines.xe = w_PointGroup.Item(int_max_index).x
        EdgeVectorLines.ye = w_PointGroup.Item(int_max_index).y
        AxFvxDisplayEx1.DrawData(0, EdgeVectorLines)

        ' 円中心点 - 最小距離線分の描画
        EdgeVectorLines.xe = w_PointGroup.Item(int_min_index).x
        EdgeVectorLines.ye = w_PointGroup.Item(int_min_index).y
        AxFvxDisplayEx1.DrawData(0, EdgeVectorLines)

        txtResult.Text = txtResult.Text & vbCrLf & _
            "最小距離 : " & Format(dbl_min_len, "0.00") & vbCrLf & _
            "最大距離 : " & Format(dbl_max_len, "0.00")

        AxFvxPerformanceCounter1.StopCount(dblExecutionTime)
        ' The elapsed time is placed in front of the results gathered so far.
        txtResult.Text = "全処理時間 : " & Format(dblExecutionTime, "0.00ms") & vbCrLf & vbCrLf & txtResult.Text
    End Sub

    ''' <summary>
    ''' Turns an edge-control error code into a message. Codes not listed give the generic
    ''' unknown-error text.
    ''' </summary>
    Public Function GetEdgeErrMesg(ByVal intErr As Integer) As String
        '****************************************************************************
        '     機能 : エラーコードに該当するエラーメッセージを返す
        '   引数 : intErr    ( I/ ) エラー コード
        ' 返り値 : エラーメッセージ
        '****************************************************************************

        Select Case intErr
            Case 0
                GetEdgeErrMesg = "エラー無し"

            Case 4005
                GetEdgeErrMesg = "パラメータが違います｡"

            Case 4006
                GetEdgeErrMesg = "引数の型が違います｡"

            Case 4007
                GetEdgeErrMesg = "引数にNULLが指定されています｡"

            Case 4013
                GetEdgeErrMesg = "処理領域が指定されていません｡"

            Case Else
                GetEdgeErrMesg = "不明なエラー"

        End Select

    End Function

    ''' <summary>
    ''' Same mapping for the calculation control's error codes, used by the fit step in
    ''' btnExecute_Click.
    ''' </summary>
    Public Function GetCalcDataErrMesg(ByVal intErr As Integer) As String
        '****************************************************************************
        '     機能 : エラーコードに該当するエラーメッセージを返す
        '   引数 : intErr    ( I/ ) エラー コード
        ' 返り値 : エラーメッセージ
        '****************************************************************************

        Const ERR_CANNOT_CALC As Integer = 1650

        Select Case intErr
            Case 0
                GetCalcDataErrMesg = "エラー無し"

            Case 1605
                GetCalcDataErrMesg = "パラメータが違います。"

            Case 1606
                GetCalcDataErrMesg = "引数の型が違います。"

            Case 1607
                GetCalcDataErrMesg = "引数にNULLが指定されています。"

            Case 1610
                GetCalcDataErrMesg = "メモリの確保に失敗しました。"

            Case ERR_CANNOT_CALC
                GetCalcDataErrMesg = "計算不可能です。"

            Case Else
                GetCalcDataErrMesg = "不明なエラー"

        End Select
    End Function
    ''' <summary>
    ''' One handler serves all three integer boxes. Only digits and Backspace get through, so a
    ''' minus sign cannot be typed, although ApplyChanges still checks each range.
    ''' </summary>
    Private Sub txtLineNum_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLineNum.KeyPress, txtLineWidth.KeyPress, txtThreshold.KeyPress
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Then
            'キーが押されたとき、処理(入力された値などを取得するなど)
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub txtWeight_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeight.KeyPress
        ' Same filter as the integer boxes, but it also accepts a decimal point so the weight can
        ' be fractional.
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "."c Then
            'キーが押されたとき、処理(入力された値などを取得するなど)
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub


End Class
