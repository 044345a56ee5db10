' The dialog of the FvxROI stand-in (AxFvxROI.vb): the scan circle's centre and radius.
Namespace AxFVXCOMROILib
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmROI
        Inherits System.Windows.Forms.Form

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.txtX = New System.Windows.Forms.TextBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.txtY = New System.Windows.Forms.TextBox()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.txtRadius = New System.Windows.Forms.TextBox()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(12, 15)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(53, 12)
            Me.Label1.TabIndex = 0
            Me.Label1.Text = "中心 X"
            '
            'txtX
            '
            Me.txtX.Location = New System.Drawing.Point(80, 12)
            Me.txtX.Name = "txtX"
            Me.txtX.Size = New System.Drawing.Size(80, 19)
            Me.txtX.TabIndex = 1
            Me.txtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(12, 40)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(53, 12)
            Me.Label2.TabIndex = 2
            Me.Label2.Text = "中心 Y"
            '
            'txtY
            '
            Me.txtY.Location = New System.Drawing.Point(80, 37)
            Me.txtY.Name = "txtY"
            Me.txtY.Size = New System.Drawing.Size(80, 19)
            Me.txtY.TabIndex = 3
            Me.txtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(12, 65)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(29, 12)
            Me.Label3.TabIndex = 4
            Me.Label3.Text = "半径"
            '
            'txtRadius
            '
            Me.txtRadius.Location = New System.Drawing.Point(80, 62)
            Me.txtRadius.Name = "txtRadius"
            Me.txtRadius.Size = New System.Drawing.Size(80, 19)
            Me.txtRadius.TabIndex = 5
            Me.txtRadius.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            '
            'btnOK
            '
            Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.btnOK.Location = New System.Drawing.Point(12, 94)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(75, 30)
            Me.btnOK.TabIndex = 6
            Me.btnOK.Text = "OK"
            Me.btnOK.UseVisualStyleBackColor = True
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(93, 94)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 30)
            Me.btnCancel.TabIndex = 7
            Me.btnCancel.Text = "キャンセル"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'frmROI
            '
            Me.AcceptButton = Me.btnOK
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(182, 136)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.txtX)
            Me.Controls.Add(Me.Label2)
            Me.Controls.Add(Me.txtY)
            Me.Controls.Add(Me.Label3)
            Me.Controls.Add(Me.txtRadius)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmROI"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "検出円設定"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        ''' <summary>
        ''' Friend, so AxFvxROI.MakeROIDialog can fill txtX, txtY and txtRadius with its circle
        ''' before ShowDialog and parse them once the dialog closes with OK.
        ''' </summary>
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents txtX As System.Windows.Forms.TextBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents txtY As System.Windows.Forms.TextBox
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents txtRadius As System.Windows.Forms.TextBox
        ''' <summary>
        ''' Neither button needs a click handler: each one's DialogResult, along with AcceptButton
        ''' and CancelButton, closes the dialog and sets its result.
        ''' </summary>
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button

    End Class
End Namespace
