' Main window of a PDF viewer that hosts an ActiveX PDF control and forwards every menu command to
' it. Documents come either from a file picked in a dialog or from a PDF embedded in the assembly.
' Toggle menus keep their check marks in step with the matching control properties. The two
' watermark fields hold the control's watermark handles between clicks, so the watermark menu can
' add both texts on one click and remove them on the next.
Imports System.Windows.Forms
Imports System.IO

Public Class FrmMain
    ''' <summary>
    ''' Value returned by AddWaterText for the first watermark, or -1 while it is not shown.
    ''' </summary>
    Private water1 As Integer = -1
    ''' <summary>
    ''' Same as water1, for the second, larger watermark.
    ''' </summary>
    Private water2 As Integer = -1


    Private Sub mnuOpenFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpenFile.Click
        If DialogResult.OK = openFileDialog.ShowDialog(Me) Then
            AxUdPdf1.LoadFromFile(openFileDialog.FileName)
        End If
    End Sub

    Private Sub mnuOpenResource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuOpenResource.Click
        ' Embedded resources are named with the assembly name as prefix, so the sample must be
        ' embedded as PDFSample.pdf at the project root; a missing resource yields Nothing here.
        Dim name As String = Me.GetType().Assembly.GetName().Name
        Dim stream As Stream = Me.GetType().Assembly.GetManifestResourceStream(name & ".PDFSample.pdf")
        ' The buffer is sized to the whole stream, so the document is passed to the control from
        ' memory rather than from a path.
        Dim data As Byte() = New Byte(CInt(stream.Length) - 1) {}
        stream.Read(data, 0, data.Length)
        stream.Close()
        AxUdPdf1.LoadFromData(data)
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrint.Click
        AxUdPdf1.Print()
    End Sub

    Private Sub mnuClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuClose.Click
        AxUdPdf1.Close()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuZoomFitWidth_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuZoomFitWidth.Click
        AxUdPdf1.ZoomFitWidth()
    End Sub

    Private Sub mnuZoomFitPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuZoomFitPage.Click
        AxUdPdf1.ZoomFitPage()
    End Sub

    Private Sub mnuZoomActual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuZoomActual.Click
        AxUdPdf1.ZoomActual()
    End Sub

    Private Sub mnuZoomIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuZoomIn.Click
        AxUdPdf1.ZoomIn()
    End Sub

    Private Sub mnuZoomOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuZoomOut.Click
        AxUdPdf1.ZoomOut()
    End Sub

    Private Sub mnuRotateLeft_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRotateLeft.Click
        AxUdPdf1.RotateLeft()
    End Sub

    Private Sub mnuRotateRight_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRotateRight.Click
        AxUdPdf1.RotateRight()
    End Sub

    Private Sub mnuGotoFirstPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGotoFirstPage.Click
        AxUdPdf1.GoToFirstPage()
    End Sub

    Private Sub mnuGotoPrevPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGotoPrevPage.Click
        AxUdPdf1.GoToPrevPage()
    End Sub

    Private Sub mnuGotoNextPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGotoNextPage.Click
        AxUdPdf1.GoToNextPage()
    End Sub

    Private Sub mnuGotoLastPage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGotoLastPage.Click
        AxUdPdf1.GoToLastPage()
    End Sub

    Private Sub mnuToolBar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuToolBar.Click
        ' The check mark is flipped first and then copied to the control, so the menu state is
        ' what decides the toolbar's visibility; the same pattern is used by the other toggles
        ' below.
        mnuToolBar.Checked = Not mnuToolBar.Checked
        AxUdPdf1.ToolbarVisible = mnuToolBar.Checked
    End Sub

    Private Sub mnuBookmark_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuBookmark.Click
        mnuBookmark.Checked = Not mnuBookmark.Checked
        AxUdPdf1.BookmarkVisible = mnuBookmark.Checked
    End Sub

    Private Sub mnuFullScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFullScreen.Click
        AxUdPdf1.ToggleFullScreen()
    End Sub

    Private Sub mnuAllowCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAllowCopy.Click
        mnuAllowCopy.Checked = Not mnuAllowCopy.Checked
        AxUdPdf1.EnableCopy = mnuAllowCopy.Checked
    End Sub

    Private Sub mnuAllowPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAllowPrint.Click
        mnuAllowPrint.Checked = Not mnuAllowPrint.Checked
        ' Printing is turned off in two places: the Print menu is disabled and the control's own
        ' print permission is cleared.
        mnuPrint.Enabled = mnuAllowPrint.Checked
        AxUdPdf1.EnablePrint = mnuAllowPrint.Checked
    End Sub

    Private Sub mnuAllowCapture_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAllowCapture.Click
        mnuAllowCapture.Checked = Not mnuAllowCapture.Checked
        AxUdPdf1.EnableCapture = mnuAllowCapture.Checked
    End Sub

    Private Sub mnuWaterMark_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWaterMark.Click
        ' Each watermark is toggled on its own: a stored value above -1 means it is shown and gets
        ' removed, otherwise it is added. If AddWaterText returns -1 or below, that text is
        ' treated as absent and the next click adds it again.
        If (water1 > -1) Then
            AxUdPdf1.RemoveWaterMark(water1)
            water1 = -1
        Else
            ' SetWaterFont is called right before each AddWaterText, so each watermark text gets
            ' its own font size and options.
            AxUdPdf1.SetWaterFont("宋体", 20, 100, True, False, False, False)
            water1 = AxUdPdf1.AddWaterText("这里是动态添加的水印", 20, 100)
        End If
        If (water2 > -1) Then
            AxUdPdf1.RemoveWaterMark(water2)
            water2 = -1
        Else
            AxUdPdf1.SetWaterFont("宋体", 40, 300, False, False, False, False)
            ' This overload takes three more numeric arguments than the call above, giving the
            ' second text its slanted placement.
            water2 = AxUdPdf1.AddWaterText("斜体的水印文字", 100, 300, 50, 45, 0, 0)
        End If
        ' The check mark is flipped once per click, regardless of what happened to either
        ' watermark.
        mnuWaterMark.Checked = Not mnuWaterMark.Checked
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAbout.Click
        Dim lineBreak As String = ControlChars.Lf + ControlChars.Cr
        MessageBox.Show("PelbeDex PDF Control Sample for Windows" + lineBreak + lineBreak + "(C)2013 示例软件有限公司", "关于", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuWebSite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuWebSite.Click
        Process.Start("http://www.pelbedex.example")
    End Sub

    Private Sub AxUdPdf1_OnReady(ByVal sender As Object, ByVal e As EventArgs) Handles AxUdPdf1.OnReady
        ' Runs after the control has loaded a document, so the bookmark menu is re-derived from
        ' each new document and any earlier user choice is overwritten: a document without
        ' bookmarks leaves the menu disabled, unchecked and the pane hidden.
        mnuBookmark.Enabled = AxUdPdf1.HasBookmark
        mnuBookmark.Checked = AxUdPdf1.HasBookmark
        AxUdPdf1.BookmarkVisible = AxUdPdf1.HasBookmark
    End Sub
End Class
