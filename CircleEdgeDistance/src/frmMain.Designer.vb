<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.AxFvxDisplayEx1 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx()
        Me.AxFvxVideo1 = New AxFVXCOMVIDEOLib.AxFvxVideo()
        Me.AxFvxImage1 = New AxFVXCOMIMAGELib.AxFvxImage()
        Me.AxFvxEdge1 = New AxFVXCOMEDGELib.AxFvxEdge()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btnGrab = New System.Windows.Forms.Button()
        Me.btnLoadImage = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbEdgeColor = New System.Windows.Forms.ComboBox()
        Me.cmbEdgePoint = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbEdgeStartPos = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AxFvxFileAccess1 = New AxFVXCOMFILEACCESSLib.AxFvxFileAccess()
        Me.btnSaveImage = New System.Windows.Forms.Button()
        Me.btnSetEdgeScanCircle = New System.Windows.Forms.Button()
        Me.AxFvxROI1 = New AxFVXCOMROILib.AxFvxROI()
        Me.btnReDraw = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtThreshold = New System.Windows.Forms.TextBox()
        Me.txtLineWidth = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLineNum = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmbOrigin = New System.Windows.Forms.ComboBox()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.AxFvxPerformanceCounter1 = New AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter()
        Me.AxFvxCalcData1 = New AxFVXCOMCALCDATALib.AxFvxCalcData()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxEdge1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxROI1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxCalcData1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxFvxDisplayEx1
        '
        Me.AxFvxDisplayEx1.Enabled = True
        Me.AxFvxDisplayEx1.Location = New System.Drawing.Point(259, 12)
        Me.AxFvxDisplayEx1.Name = "AxFvxDisplayEx1"
        Me.AxFvxDisplayEx1.OcxState = CType(resources.GetObject("AxFvxDisplayEx1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxDisplayEx1.Size = New System.Drawing.Size(529, 497)
        Me.AxFvxDisplayEx1.TabIndex = 0
        '
        'AxFvxVideo1
        '
        Me.AxFvxVideo1.Enabled = True
        Me.AxFvxVideo1.Location = New System.Drawing.Point(283, 492)
        Me.AxFvxVideo1.Name = "AxFvxVideo1"
        Me.AxFvxVideo1.OcxState = CType(resources.GetObject("AxFvxVideo1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxVideo1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxVideo1.TabIndex = 1
        '
        'AxFvxImage1
        '
        Me.AxFvxImage1.Enabled = True
        Me.AxFvxImage1.Location = New System.Drawing.Point(321, 492)
        Me.AxFvxImage1.Name = "AxFvxImage1"
        Me.AxFvxImage1.OcxState = CType(resources.GetObject("AxFvxImage1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxImage1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxImage1.TabIndex = 2
        '
        'AxFvxEdge1
        '
        Me.AxFvxEdge1.Enabled = True
        Me.AxFvxEdge1.Location = New System.Drawing.Point(359, 492)
        Me.AxFvxEdge1.Name = "AxFvxEdge1"
        Me.AxFvxEdge1.OcxState = CType(resources.GetObject("AxFvxEdge1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxEdge1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxEdge1.TabIndex = 3
        '
        'btnGrab
        '
        Me.btnGrab.Location = New System.Drawing.Point(12, 12)
        Me.btnGrab.Name = "btnGrab"
        Me.btnGrab.Size = New System.Drawing.Size(113, 40)
        Me.btnGrab.TabIndex = 4
        Me.btnGrab.Text = "取込"
        Me.btnGrab.UseVisualStyleBackColor = True
        '
        'btnLoadImage
        '
        Me.btnLoadImage.Location = New System.Drawing.Point(140, 12)
        Me.btnLoadImage.Name = "btnLoadImage"
        Me.btnLoadImage.Size = New System.Drawing.Size(113, 40)
        Me.btnLoadImage.TabIndex = 5
        Me.btnLoadImage.Text = "画像ファイル読込"
        Me.btnLoadImage.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtLineNum)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtLineWidth)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtThreshold)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnReDraw)
        Me.GroupBox1.Controls.Add(Me.btnSetEdgeScanCircle)
        Me.GroupBox1.Controls.Add(Me.cmbEdgeStartPos)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cmbEdgePoint)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cmbEdgeColor)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(241, 217)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "エッジ計測"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(28, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "エッジ極性"
        '
        'cmbEdgeColor
        '
        Me.cmbEdgeColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEdgeColor.FormattingEnabled = True
        Me.cmbEdgeColor.Location = New System.Drawing.Point(89, 18)
        Me.cmbEdgeColor.Name = "cmbEdgeColor"
        Me.cmbEdgeColor.Size = New System.Drawing.Size(135, 20)
        Me.cmbEdgeColor.TabIndex = 1
        '
        'cmbEdgePoint
        '
        Me.cmbEdgePoint.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEdgePoint.FormattingEnabled = True
        Me.cmbEdgePoint.Location = New System.Drawing.Point(89, 44)
        Me.cmbEdgePoint.Name = "cmbEdgePoint"
        Me.cmbEdgePoint.Size = New System.Drawing.Size(135, 20)
        Me.cmbEdgePoint.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "検出方向"
        '
        'cmbEdgeStartPos
        '
        Me.cmbEdgeStartPos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEdgeStartPos.FormattingEnabled = True
        Me.cmbEdgeStartPos.Location = New System.Drawing.Point(89, 70)
        Me.cmbEdgeStartPos.Name = "cmbEdgeStartPos"
        Me.cmbEdgeStartPos.Size = New System.Drawing.Size(135, 20)
        Me.cmbEdgeStartPos.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(28, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "エッジ位置"
        '
        'AxFvxFileAccess1
        '
        Me.AxFvxFileAccess1.Enabled = True
        Me.AxFvxFileAccess1.Location = New System.Drawing.Point(397, 492)
        Me.AxFvxFileAccess1.Name = "AxFvxFileAccess1"
        Me.AxFvxFileAccess1.OcxState = CType(resources.GetObject("AxFvxFileAccess1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxFileAccess1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxFileAccess1.TabIndex = 7
        '
        'btnSaveImage
        '
        Me.btnSaveImage.Location = New System.Drawing.Point(12, 376)
        Me.btnSaveImage.Name = "btnSaveImage"
        Me.btnSaveImage.Size = New System.Drawing.Size(113, 40)
        Me.btnSaveImage.TabIndex = 8
        Me.btnSaveImage.Text = "画像ファイル保存"
        Me.btnSaveImage.UseVisualStyleBackColor = True
        '
        'btnSetEdgeScanCircle
        '
        Me.btnSetEdgeScanCircle.Location = New System.Drawing.Point(128, 174)
        Me.btnSetEdgeScanCircle.Name = "btnSetEdgeScanCircle"
        Me.btnSetEdgeScanCircle.Size = New System.Drawing.Size(107, 33)
        Me.btnSetEdgeScanCircle.TabIndex = 6
        Me.btnSetEdgeScanCircle.Text = "検出円設定"
        Me.btnSetEdgeScanCircle.UseVisualStyleBackColor = True
        '
        'AxFvxROI1
        '
        Me.AxFvxROI1.Enabled = True
        Me.AxFvxROI1.Location = New System.Drawing.Point(435, 492)
        Me.AxFvxROI1.Name = "AxFvxROI1"
        Me.AxFvxROI1.OcxState = CType(resources.GetObject("AxFvxROI1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxROI1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxROI1.TabIndex = 9
        '
        'btnReDraw
        '
        Me.btnReDraw.Location = New System.Drawing.Point(49, 174)
        Me.btnReDraw.Name = "btnReDraw"
        Me.btnReDraw.Size = New System.Drawing.Size(73, 33)
        Me.btnReDraw.TabIndex = 7
        Me.btnReDraw.Text = "表示更新"
        Me.btnReDraw.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(38, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 12)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "しきい値"
        '
        'txtThreshold
        '
        Me.txtThreshold.Location = New System.Drawing.Point(89, 96)
        Me.txtThreshold.Name = "txtThreshold"
        Me.txtThreshold.Size = New System.Drawing.Size(59, 19)
        Me.txtThreshold.TabIndex = 9
        Me.txtThreshold.Text = "70"
        Me.txtThreshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLineWidth
        '
        Me.txtLineWidth.Location = New System.Drawing.Point(89, 121)
        Me.txtLineWidth.Name = "txtLineWidth"
        Me.txtLineWidth.Size = New System.Drawing.Size(59, 19)
        Me.txtLineWidth.TabIndex = 11
        Me.txtLineWidth.Text = "0"
        Me.txtLineWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(54, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 12)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "片幅"
        '
        'txtLineNum
        '
        Me.txtLineNum.Location = New System.Drawing.Point(89, 146)
        Me.txtLineNum.Name = "txtLineNum"
        Me.txtLineNum.Size = New System.Drawing.Size(59, 19)
        Me.txtLineNum.TabIndex = 13
        Me.txtLineNum.Text = "50"
        Me.txtLineNum.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "検出線数"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmbOrigin)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 281)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(241, 46)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "距離算出の基点"
        '
        'cmbOrigin
        '
        Me.cmbOrigin.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOrigin.FormattingEnabled = True
        Me.cmbOrigin.Location = New System.Drawing.Point(6, 18)
        Me.cmbOrigin.Name = "cmbOrigin"
        Me.cmbOrigin.Size = New System.Drawing.Size(229, 20)
        Me.cmbOrigin.TabIndex = 2
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(140, 376)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(113, 40)
        Me.btnExecute.TabIndex = 11
        Me.btnExecute.Text = "実行"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtResult.Location = New System.Drawing.Point(12, 422)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResult.Size = New System.Drawing.Size(241, 87)
        Me.txtResult.TabIndex = 12
        '
        'AxFvxPerformanceCounter1
        '
        Me.AxFvxPerformanceCounter1.Enabled = True
        Me.AxFvxPerformanceCounter1.Location = New System.Drawing.Point(473, 492)
        Me.AxFvxPerformanceCounter1.Name = "AxFvxPerformanceCounter1"
        Me.AxFvxPerformanceCounter1.OcxState = CType(resources.GetObject("AxFvxPerformanceCounter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxPerformanceCounter1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxPerformanceCounter1.TabIndex = 13
        '
        'AxFvxCalcData1
        '
        Me.AxFvxCalcData1.Enabled = True
        Me.AxFvxCalcData1.Location = New System.Drawing.Point(511, 492)
        Me.AxFvxCalcData1.Name = "AxFvxCalcData1"
        Me.AxFvxCalcData1.OcxState = CType(resources.GetObject("AxFvxCalcData1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxCalcData1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxCalcData1.TabIndex = 14
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(136, 341)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(59, 19)
        Me.txtWeight.TabIndex = 16
        Me.txtWeight.Text = "10.0"
        Me.txtWeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(42, 344)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 12)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "ロバスト推定重み"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(799, 516)
        Me.Controls.Add(Me.txtWeight)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.AxFvxCalcData1)
        Me.Controls.Add(Me.AxFvxPerformanceCounter1)
        Me.Controls.Add(Me.txtResult)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.AxFvxROI1)
        Me.Controls.Add(Me.btnSaveImage)
        Me.Controls.Add(Me.AxFvxFileAccess1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnLoadImage)
        Me.Controls.Add(Me.btnGrab)
        Me.Controls.Add(Me.AxFvxEdge1)
        Me.Controls.Add(Me.AxFvxImage1)
        Me.Controls.Add(Me.AxFvxVideo1)
        Me.Controls.Add(Me.AxFvxDisplayEx1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FVXサンプル - 円中心からの最遠点/最短点計測"
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxImage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxEdge1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxROI1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxCalcData1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AxFvxDisplayEx1 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
    Friend WithEvents AxFvxVideo1 As AxFVXCOMVIDEOLib.AxFvxVideo
    Friend WithEvents AxFvxImage1 As AxFVXCOMIMAGELib.AxFvxImage
    Friend WithEvents AxFvxEdge1 As AxFVXCOMEDGELib.AxFvxEdge
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnGrab As System.Windows.Forms.Button
    Friend WithEvents btnLoadImage As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbEdgeColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbEdgePoint As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbEdgeStartPos As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AxFvxFileAccess1 As AxFVXCOMFILEACCESSLib.AxFvxFileAccess
    Friend WithEvents btnSaveImage As System.Windows.Forms.Button
    Friend WithEvents btnSetEdgeScanCircle As System.Windows.Forms.Button
    Friend WithEvents AxFvxROI1 As AxFVXCOMROILib.AxFvxROI
    Friend WithEvents btnReDraw As System.Windows.Forms.Button
    Friend WithEvents txtThreshold As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLineWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLineNum As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbOrigin As System.Windows.Forms.ComboBox
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents AxFvxPerformanceCounter1 As AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter
    Friend WithEvents AxFvxCalcData1 As AxFVXCOMCALCDATALib.AxFvxCalcData
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
