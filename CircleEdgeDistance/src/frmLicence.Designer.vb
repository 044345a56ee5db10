<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicence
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
        Me.txtLicence = New System.Windows.Forms.TextBox()
        Me.btnAgree = New System.Windows.Forms.Button()
        Me.btnDisagree = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtLicence
        '
        Me.txtLicence.Location = New System.Drawing.Point(12, 12)
        Me.txtLicence.Multiline = True
        Me.txtLicence.Name = "txtLicence"
        Me.txtLicence.ReadOnly = True
        Me.txtLicence.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtLicence.Size = New System.Drawing.Size(360, 150)
        Me.txtLicence.TabIndex = 2
        Me.txtLicence.Text = "使用許諾" & vbCrLf & vbCrLf & _
            "本ソフトウェアは画像計測のサンプルプログラムです。" & vbCrLf & _
            "本ソフトウェアの使用により生じたいかなる損害についても、作成者は責任を負いません。" & vbCrLf & _
            "本ソフトウェアを使用するには、上記に同意してください。"
        '
        'btnAgree
        '
        Me.btnAgree.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.btnAgree.Location = New System.Drawing.Point(176, 172)
        Me.btnAgree.Name = "btnAgree"
        Me.btnAgree.Size = New System.Drawing.Size(95, 30)
        Me.btnAgree.TabIndex = 0
        Me.btnAgree.Text = "同意する"
        Me.btnAgree.UseVisualStyleBackColor = True
        '
        'btnDisagree
        '
        Me.btnDisagree.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnDisagree.Location = New System.Drawing.Point(277, 172)
        Me.btnDisagree.Name = "btnDisagree"
        Me.btnDisagree.Size = New System.Drawing.Size(95, 30)
        Me.btnDisagree.TabIndex = 1
        Me.btnDisagree.Text = "同意しない"
        Me.btnDisagree.UseVisualStyleBackColor = True
        '
        'frmLicence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 214)
        Me.Controls.Add(Me.txtLicence)
        Me.Controls.Add(Me.btnAgree)
        Me.Controls.Add(Me.btnDisagree)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicence"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "使用許諾"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtLicence As System.Windows.Forms.TextBox
    Friend WithEvents btnAgree As System.Windows.Forms.Button
    Friend WithEvents btnDisagree As System.Windows.Forms.Button

End Class
