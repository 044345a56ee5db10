Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs frmMain as a user would: shows it, and answers each modal dialog that it opens from timers
' that look through Application.OpenForms. A timer does not tick again while its own answer waits
' on a dialog that the answer opened, so a second one answers that.
Friend Module Driver
    ' The answers to the coming dialogs other than message boxes, in order.
    Friend ReadOnly Answers As New Queue(Of Action(Of Form))
    ' Each message box seen, as "caption:text"; each is answered with its first button.
    Friend ReadOnly Messages As New List(Of String)
    Private ReadOnly m_Answered As New HashSet(Of Form)
    Private m_Timers As New List(Of Timer)

    Friend ReadOnly ConfFile As String = IO.Path.GetFullPath("../../../../stubs/camera.conf")

    Friend Function StartMain(Optional ByVal strConfFile As String = Nothing) As frmMain
        Messages.Clear()
        Answers.Clear()
        For Each timer As Timer In m_Timers
            timer.Dispose()
        Next
        m_Timers = {New Timer With {.Interval = 20}, New Timer With {.Interval = 20}}.ToList()
        For Each timer As Timer In m_Timers
            AddHandler timer.Tick, AddressOf Answer
            timer.Start()
        Next
        Answers.Enqueue(Sub(dialog) Press(dialog, "btnAgree"))
        Answers.Enqueue(Sub(dialog)
                            If strConfFile Is Nothing Then
                                Press(dialog, "btnCancel")
                            Else
                                ChooseFile(CType(dialog, frmSelectVideoConfFile).OpenFileDialog1, strConfFile)
                                Press(dialog, "btnBrowse")
                                Press(dialog, "btnOK")
                            End If
                        End Sub)
        Dim form As New frmMain
        form.Show()
        Return form
    End Function

    Friend Sub Press(ByVal dialog As Form, ByVal strButton As String)
        CType(dialog.Controls.Find(strButton, True)(0), Button).PerformClick()
    End Sub

    ' Answers a file dialog with OK and a file. Typing into Mono's dialog and pressing its button
    ' sometimes leaves the dialog spinning, so this closes it as that button would.
    Friend Sub ChooseFile(ByVal fileDialog As FileDialog, ByVal strPath As String)
        Answers.Enqueue(Sub(dialog)
                            fileDialog.FileName = strPath
                            GetType(FileDialog).GetField("disable_form_closed_event", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(fileDialog, True)
                            dialog.DialogResult = DialogResult.OK
                        End Sub)
    End Sub

    Private Function Field(ByVal target As Object, ByVal declaringType As Type, ByVal strName As String) As Object
        Return declaringType.GetField(strName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).ToList()
            If dialog.Modal AndAlso dialog.Visible AndAlso m_Answered.Add(dialog) Then
                ' A file dialog's form comes back for its next use.
                AddHandler dialog.VisibleChanged, Sub() m_Answered.Remove(dialog)
                If dialog.GetType().Name = "MessageBoxForm" Then
                    Messages.Add(dialog.Text & ":" & Field(dialog, dialog.GetType(), "msgbox_text"))
                    CType(Field(dialog, dialog.GetType(), "buttons"), Button())(0).PerformClick()
                Else
                    Answers.Dequeue()(dialog)
                End If
            End If
        Next
    End Sub

    ' The display as the user sees it.
    Friend Function Screen(ByVal form As frmMain) As Bitmap
        Dim bmp As New Bitmap(form.AxFvxDisplayEx1.Width, form.AxFvxDisplayEx1.Height)
        form.AxFvxDisplayEx1.DrawToBitmap(bmp, New Rectangle(Point.Empty, bmp.Size))
        Return bmp
    End Function

    ' Writes an 8-bit gray BMP of 512x480 whose pixels fnGray(x, y) gives.
    Friend Function GrayBmp(ByVal fnGray As Func(Of Integer, Integer, Integer)) As String
        Dim strPath As String = IO.Path.GetTempFileName() & ".bmp"
        Using writer As New IO.BinaryWriter(IO.File.Create(strPath))
            writer.Write("BM".ToCharArray())
            For Each intValue As Integer In {1078 + 512 * 480, 0, 1078, 40, 512, 480, &H80001, 0, 512 * 480, 0, 0, 256, 0}
                writer.Write(intValue)
            Next
            For i As Integer = 0 To 255
                writer.Write(i * &H10101)
            Next
            For y As Integer = 479 To 0 Step -1
                For x As Integer = 0 To 511
                    writer.Write(CByte(fnGray(x, y)))
                Next
            Next
        End Using
        Return strPath
    End Function

    ' A bright disc on a dark ground.
    Friend Function Disc(ByVal dblX As Double, ByVal dblY As Double, ByVal dblRadius As Double) As Func(Of Integer, Integer, Integer)
        Return Function(x, y) If((x - dblX) ^ 2 + (y - dblY) ^ 2 <= dblRadius ^ 2, 200, 40)
    End Function
End Module
