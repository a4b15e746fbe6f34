Imports System.Reflection
Imports JaldaVex
Imports prjClient

''' <summary>
''' Answers the modal windows that a job opens (the demo notice, message boxes, print dialogs):
''' a timer on the test's thread hands the nth modal window to the nth answer, or to its accept
''' button when the answers run out, and keeps what each window said in Seen.
''' </summary>
Friend Class ModalAnswers
    Implements IDisposable

    Friend ReadOnly Seen As New List(Of String)
    Private ReadOnly answers As Action(Of Form)()
    Private ReadOnly answered As New List(Of Form)
    Private WithEvents ticker As New Timer With {.Interval = 100}

    Friend Sub New(ParamArray answers As Action(Of Form)())
        Me.answers = answers
        ticker.Start()
    End Sub

    Private Sub ticker_Tick(sender As Object, e As EventArgs) Handles ticker.Tick
        For Each window As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).Except(answered).ToList()
            answered.Add(window)
            AddHandler window.VisibleChanged, Sub() answered.Remove(window)
            Dim message As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Seen.Add(If(message Is Nothing, window.GetType().Name, CStr(message.GetValue(window))))
            If Seen.Count <= answers.Length Then
                answers(Seen.Count - 1)(window)
            ElseIf window.AcceptButton IsNot Nothing Then
                window.AcceptButton.PerformClick()
            Else
                window.Close()
            End If
        Next
    End Sub

    Friend Shared ReadOnly Accept As Action(Of Form) = Sub(window) window.AcceptButton.PerformClick()
    Friend Shared ReadOnly Cancel As Action(Of Form) = Sub(window) Controls(Of Button)(window).First(Function(b) b.Text = "Cancel").PerformClick()

    ''' <summary>Picks the page range in a print dialog and presses OK.</summary>
    Friend Shared Function ChoosePages(first As Integer, last As Integer) As Action(Of Form)
        Return Sub(window)
                   Dim pages As RadioButton = Controls(Of RadioButton)(window).First(Function(r) r.Text.Replace("&", "") = "Pages")
                   pages.Checked = True
                   Dim range As List(Of TextBox) = Controls(Of TextBox)(pages.Parent).OrderBy(Function(t) t.Left).ToList()
                   range(0).Text = CStr(first)
                   range(1).Text = CStr(last)
                   Controls(Of Button)(window).First(Function(b) b.Text = "OK").PerformClick()
               End Sub
    End Function

    Friend Shared Function Controls(Of T As Control)(parent As Control) As IEnumerable(Of T)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) Controls(Of T)(c).Concat(If(TypeOf c Is T, {CType(c, T)}, {})))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ticker.Dispose()
    End Sub
End Class

Friend Module Sample

    ''' <summary>
    ''' The sample's window as the program creates it. The test host's base folder has no closing
    ''' separator, so the database path that App_Path builds lies beside that folder: the shipped
    ''' file is laid there too. The Click handlers load the preview icon from beside the running
    ''' program, here the test host, so the built icon is laid there.
    ''' </summary>
    Friend Function OpenSample() As frmClient
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        IO.File.Copy(IO.Path.Combine(folder, "SCMLtestDB.mdb"), folder & "SCMLtestDB.mdb", True)
        Dim icon As String = IO.Path.Combine(Application.StartupPath, "scml3.ico")
        If Not IO.File.Exists(icon) Then IO.File.Copy(IO.Path.Combine(folder, "scml3.ico"), icon)
        Dim window As New frmClient()
        window.Show()
        Return window
    End Function

    Friend Function OpenPreview() As ExtendedPrintPreviewDialog
        Return Application.OpenForms.OfType(Of ExtendedPrintPreviewDialog)().Single()
    End Function

    Friend Sub ClosePreviews()
        For Each preview As Form In Application.OpenForms.OfType(Of ExtendedPrintPreviewDialog)().ToList()
            preview.Close()
            preview.Dispose()
        Next
    End Sub

    Friend Sub ClickToolBarButton(bar As ToolBar, index As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(bar, {New ToolBarButtonClickEventArgs(bar.Buttons(index))})
    End Sub

    ''' <summary>A printer fed arrays of records 1 to count, element 0 holding "skipped".</summary>
    Friend Function ArrayPrinter(count As Integer) As LabelPrinter
        Dim names(count), streets(count) As String
        names(0) = "skipped"
        streets(0) = "skipped"
        For record As Integer = 1 To count
            names(record) = "Name" & record
            streets(record) = "Street" & record
        Next
        Dim printer As New LabelPrinter()
        printer.LabelCode = LabelPrinter.enumLabelCodes.c5160
        printer.UseData(names, streets)
        Return printer
    End Function

    Private ReadOnly pdfFolder As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    Friend Function PdfFiles() As String()
        Return If(IO.Directory.Exists(pdfFolder), IO.Directory.GetFiles(pdfFolder, "*.pdf"), New String() {})
    End Function

    ''' <summary>
    ''' Waits for the PDF that the printer writes for a job, one not among those there before, and
    ''' returns its pages' text.
    ''' </summary>
    Friend Function PrintedPages(before As String()) As String()
        Dim limit As Date = Date.Now.AddSeconds(90)
        Do
            Dim made As String = PdfFiles().Except(before).FirstOrDefault()
            If made IsNot Nothing Then
                Dim size As Long = -1
                While size <> New IO.FileInfo(made).Length
                    size = New IO.FileInfo(made).Length
                    Threading.Thread.Sleep(1000)
                End While
                Dim reader As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & made & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text As String = reader.StandardOutput.ReadToEnd()
                reader.WaitForExit()
                If reader.ExitCode = 0 Then Return text.TrimEnd(ChrW(12)).Split(ChrW(12))
            End If
            Assert.True(Date.Now < limit, "no PDF was printed")
            Threading.Thread.Sleep(500)
        Loop
    End Function

End Module
