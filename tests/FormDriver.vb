''' <summary>
''' Shows a new Form1 as the program does and drives it as a user would: pumps its messages,
''' answers the dialogs it opens, and raises the grid's and Time box's mouse and key events.
''' </summary>
Public MustInherit Class FormDriver
    Implements IDisposable

    Protected ReadOnly form As New Form1()
    Protected ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private WithEvents dialogTimer As New Timer With {.Interval = 100}
    Private ReadOnly answers As New Queue(Of String)
    Private ReadOnly shown As New HashSet(Of Form)

    Protected Sub New()
        Directory.CreateDirectory(folder)
        form.Show()
        dialogTimer.Start()
        Pump(Function() False, 0.2)
    End Sub

    Protected Shared Sub Pump(ByVal done As Func(Of Boolean), Optional ByVal seconds As Double = 10)
        Dim deadline As DateTime = Now.AddSeconds(seconds)
        Do Until done() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Answers the next dialogs in turn: types each text into the dialog's box (the File name box,
    ''' the InputBox's text box) and presses its accept button, or the first button of a message box.
    ''' A dialog with no answer left is closed.
    ''' </summary>
    Protected Sub AnswerDialogs(ParamArray texts() As String)
        For Each text As String In texts
            answers.Enqueue(text)
        Next
    End Sub

    Private Sub dialogTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles dialogTimer.Tick
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If dialog IsNot form AndAlso dialog.Visible AndAlso shown.Add(dialog) Then
                Dim text As String = If(answers.Count > 0, answers.Dequeue(), Nothing)
                dialog.BeginInvoke(New MethodInvoker(Sub() Answer(dialog, text)))
            End If
        Next
    End Sub

    Private Shared Sub Answer(ByVal dialog As Form, ByVal text As String)
        If text Is Nothing Then
            dialog.Close()
            Return
        End If
        For Each box As Control In dialog.Controls
            If TypeOf box Is TextBox OrElse (box.GetType() Is GetType(ComboBox) AndAlso CType(box, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) Then
                box.Text = text
            End If
        Next
        If dialog.AcceptButton IsNot Nothing Then
            dialog.AcceptButton.PerformClick()
        Else
            dialog.Controls.OfType(Of Button)().First().PerformClick()
        End If
    End Sub

    ''' <summary>How many dialogs have been shown so far.</summary>
    Protected ReadOnly Property DialogsShown As Integer
        Get
            Return shown.Count
        End Get
    End Property

    Protected Function FilePath(ByVal name As String) As String
        Return Path.Combine(folder, name)
    End Function

    Protected Sub Split(ByVal seconds As Double)
        form.AxWindowsMediaPlayer1.Ctlcontrols.currentPosition = seconds
        form.Button1.PerformClick()
    End Sub

    Protected Sub EnterTime(ByVal time As String)
        form.timeBox.Text = time
        Raise(form.timeBox, "OnKeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>The grid's rows as "verse milliseconds time".</summary>
    Protected Function Rows() As List(Of String)
        Dim view As Data.DataView = CType(form.DataGrid1.DataSource, Data.DataView)
        Return view.Cast(Of Data.DataRowView)().Select(Function(r) CStr(r(0)) & " " & CStr(r(1)) & " " & CStr(r(2))).ToList()
    End Function

    Protected Sub OpenTimingFile(ByVal ParamArray lines() As String)
        File.WriteAllLines(FilePath("timing.txt"), lines)
        AnswerDialogs(FilePath("timing.txt"))
        form.OpenTimingFileToolStripMenuItem.PerformClick()
    End Sub

    Protected Sub OpenTranslation()
        File.WriteAllText(FilePath("translation.rtf"), "{\rtf1\ansi Praise be to God, Lord of the worlds.\par}")
        AnswerDialogs(FilePath("translation.rtf"))
        form.OpenNewTranslationToolStripMenuItem.PerformClick()
        Pump(Function() form.RichTextBox1.Text.Contains("Lord"))
    End Sub

    ''' <summary>Raises a mouse event (OnMouseUp, OnMouseDoubleClick) on the middle of a grid row.</summary>
    Protected Sub MouseOnRow(ByVal handler As String, ByVal row As Integer)
        Dim cell As Drawing.Rectangle = form.DataGrid1.GetCellBounds(row, 1)
        Raise(form.DataGrid1, handler, New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0))
    End Sub

    Protected Shared Sub Raise(ByVal target As Control, ByVal handler As String, ByVal e As EventArgs)
        Dim method = target.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing)
        method.Invoke(target, {e})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        dialogTimer.Stop()
        form.Close()
        Directory.Delete(folder, True)
    End Sub
End Class
