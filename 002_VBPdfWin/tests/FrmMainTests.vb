Imports System.Reflection
Imports AxUdPdfLib
Imports Xunit

Public Class FrmMainTests
    <Fact>
    Public Sub StartOpensTheViewerWithTheControlFillingIt()
        ' Start.MainForm builds and shows the form the way the program's own start does, and the
        ' Using block disposes it even when an assertion fails, so no window carries over into the
        ' next test.
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Dim pdf As AxUdPdf = Viewer(form)
            Assert.True(pdf.Visible)
            ' The viewer must span the full client width, so a layout that docks it with any
            ' margin breaks this check; only the width is compared.
            Assert.Equal(form.ClientSize.Width, pdf.Width)
        End Using
    End Sub

    <Fact>
    Public Sub OpenFileLoadsTheChosenPdfAndTurnsBookmarkOffWithoutOutline()
        ' The fixed temp name is rewritten on each run, and PdfSharp saves a single blank page
        ' with no outline, which is what the bookmark assertions below depend on.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "no-outline.pdf")
        Dim doc As New PdfSharp.Pdf.PdfDocument()
        doc.AddPage()
        doc.Save(path)
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            ' The file name is set on the dialog before it opens so that accepting it picks this
            ' file; the dialog is reached through Member because the test cannot type into it.
            CType(Member(form, "openFileDialog"), OpenFileDialog).FileName = path
            ' Answer must be queued before the click, because PerformClick blocks inside the modal
            ' dialog until it closes; the timer tick that presses Accept runs inside that modal
            ' loop.
            Start.Answer(Sub(dialog) CType(dialog.AcceptButton, Button).PerformClick())
            Item(form, "mnuOpenFile").PerformClick()
            Assert.Equal(1, Viewer(form).TotalPage)
            ' A document with no outline must both disable and uncheck the bookmark item and hide
            ' the pane, so all three are checked.
            Assert.False(Item(form, "mnuBookmark").Enabled)
            Assert.False(Item(form, "mnuBookmark").Checked)
            Assert.False(Viewer(form).BookmarkVisible)
        End Using
    End Sub

    <Fact>
    Public Sub OpenFileOfABrokenPdfLeavesNoDocument()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "broken.pdf")
        IO.File.WriteAllText(path, "no PDF")
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            ' The three-page sample is loaded first so that a failed open is seen to clear the
            ' earlier document rather than just leaving nothing loaded.
            Item(form, "mnuOpenResource").PerformClick()
            CType(Member(form, "openFileDialog"), OpenFileDialog).FileName = path
            Start.Answer(Sub(dialog) CType(dialog.AcceptButton, Button).PerformClick())
            Item(form, "mnuOpenFile").PerformClick()
            Assert.Equal(0, Viewer(form).TotalPage)
            Assert.NotEqual(0S, Viewer(form).GetErrorCode())
        End Using
    End Sub

    <Fact>
    Public Sub OpenResourceShowsTheSampleWithBookmarks()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Item(form, "mnuOpenResource").PerformClick()
            Assert.True(Viewer(form).IsReady)
            Assert.Equal(1, Viewer(form).CurrentPage)
            ' The embedded sample has three pages and opens on page 1; the page-turn test below
            ' relies on these counts.
            Assert.Equal(3, Viewer(form).TotalPage)
            Assert.True(Item(form, "mnuBookmark").Enabled)
            Assert.True(Item(form, "mnuBookmark").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub PrintCloseAndExit()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Dim printed As Integer = 0
            ' The handler counts OnPrint events, so the assertion below proves one menu click
            ' raises exactly one print and no more.
            AddHandler Viewer(form).OnPrint, Sub() printed += 1
            Item(form, "mnuOpenResource").PerformClick()
            Item(form, "mnuPrint").PerformClick()
            Assert.Equal(1, printed)
            Item(form, "mnuClose").PerformClick()
            Assert.Equal(0, Viewer(form).TotalPage)
            Assert.False(Viewer(form).IsReady)
            ' Exit is clicked last because it disposes the form; the Using block then disposes an
            ' already disposed form.
            Item(form, "mnuExit").PerformClick()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ViewZoomsRotatesAndTurnsPages()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Dim pdf As AxUdPdf = Viewer(form)
            Item(form, "mnuOpenResource").PerformClick()
            Item(form, "mnuZoomIn").PerformClick()
            ' Zoom is measured from 100, so one zoom-in must go above it, and two zoom-outs from
            ' there must end below 100.
            Assert.True(pdf.GetZoom() > 100)
            Item(form, "mnuZoomOut").PerformClick()
            Item(form, "mnuZoomOut").PerformClick()
            Assert.True(pdf.GetZoom() < 100)
            Item(form, "mnuZoomActual").PerformClick()
            Assert.Equal(100.0F, pdf.GetZoom())
            Item(form, "mnuZoomFitWidth").PerformClick()
            Dim fitWidth As Single = pdf.GetZoom()
            Item(form, "mnuZoomFitPage").PerformClick()
            ' Fit-page must also fit the page height, so the test expects a smaller zoom than
            ' fit-width for this portrait page in this window.
            Assert.True(pdf.GetZoom() < fitWidth)
            ' A4 turned on its side is wider, so fitting its width takes less zoom.
            Item(form, "mnuRotateRight").PerformClick()
            Item(form, "mnuZoomFitWidth").PerformClick()
            ' A4 is 595 by 842 points; turned right, the width to fit becomes 842, so the zoom
            ' scales by 595/842, about 0.707, compared to two decimal places.
            Assert.Equal(fitWidth * 595 / 842, pdf.GetZoom(), 2)
            Item(form, "mnuRotateLeft").PerformClick()
            Item(form, "mnuZoomFitWidth").PerformClick()
            ' Rotating left undoes the right turn, and fit-width must then return exactly the
            ' first value, with no drift.
            Assert.Equal(fitWidth, pdf.GetZoom())

            Item(form, "mnuGotoNextPage").PerformClick()
            Assert.Equal(2, pdf.CurrentPage)
            Item(form, "mnuGotoLastPage").PerformClick()
            Item(form, "mnuGotoNextPage").PerformClick()
            ' Page turns stop at the ends: after going to page 3, next page stays at 3; likewise
            ' previous page stays at 1 after going to the first page.
            Assert.Equal(3, pdf.CurrentPage)
            Item(form, "mnuGotoPrevPage").PerformClick()
            Assert.Equal(2, pdf.CurrentPage)
            Item(form, "mnuGotoFirstPage").PerformClick()
            Item(form, "mnuGotoPrevPage").PerformClick()
            Assert.Equal(1, pdf.CurrentPage)
        End Using
    End Sub

    <Fact>
    Public Sub ViewTogglesPanesAndFullScreen()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            ' The bounds are saved so that leaving full screen must restore the exact window
            ' position and size.
            Dim bounds As Drawing.Rectangle = form.Bounds
            Item(form, "mnuToolBar").PerformClick()
            Assert.False(Viewer(form).ToolbarVisible)
            Item(form, "mnuBookmark").PerformClick()
            Assert.False(Viewer(form).BookmarkVisible)
            Item(form, "mnuFullScreen").PerformClick()
            ' Full screen must cover the whole bounds of the screen the form is on, including the
            ' taskbar area, not just its working area.
            Assert.Equal(Screen.FromControl(form).Bounds, form.Bounds)
            Item(form, "mnuFullScreen").PerformClick()
            Assert.Equal(bounds, form.Bounds)
        End Using
    End Sub

    <Fact>
    Public Sub SecurityItemsSetThePermissions()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Item(form, "mnuAllowCopy").PerformClick()
            ' Each Allow item starts on, so one click turns its permission off on the control.
            Assert.False(Viewer(form).EnableCopy)
            Item(form, "mnuAllowCapture").PerformClick()
            Assert.False(Viewer(form).EnableCapture)
            Item(form, "mnuAllowPrint").PerformClick()
            Assert.False(Viewer(form).EnablePrint)
            Assert.False(Item(form, "mnuPrint").Enabled)
            ' Calling Print directly bypasses the disabled menu item, so the control itself must
            ' refuse and report a nonzero error code.
            Viewer(form).Print()
            Assert.NotEqual(0S, Viewer(form).GetErrorCode())
        End Using
    End Sub

    <Fact>
    Public Sub WaterMarkAddsBothTextsAndRemovesThemTogether()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Item(form, "mnuWaterMark").PerformClick()
            Dim water1 As Integer = CInt(Field(form, "water1"))
            Dim water2 As Integer = CInt(Field(form, "water2"))
            ' The two watermark ids are kept in the fields water1 and water2; -1 means no
            ' watermark, and the second id is expected to be higher than the first.
            Assert.True(water1 > -1 AndAlso water2 > water1)
            Item(form, "mnuWaterMark").PerformClick()
            ' Turning the watermark off resets water1 to -1 and unchecks the item, so a later
            ' click adds new texts.
            Assert.Equal(-1, CInt(Field(form, "water1")))
            Assert.False(Item(form, "mnuWaterMark").Checked)
            ' Both texts are already gone from the control.
            Assert.Equal(-1, Viewer(form).RemoveWaterMark(water1))
            Assert.Equal(-1, Viewer(form).RemoveWaterMark(water2))
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheMessageBox()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Dim caption As String = Nothing
            Start.Answer(Sub(box)
                             caption = box.Text
                             ' Closing the box ends the modal loop, so the menu click below can
                             ' return and the caption captured here can be checked.
                             box.Close()
                         End Sub)
            Item(form, "mnuAbout").PerformClick()
            Assert.Equal("关于", caption)
        End Using
    End Sub

    Private Shared Function Viewer(form As Form) As AxUdPdf
        ' Single looks only at the form's direct child controls and throws if there is no viewer
        ' there or more than one.
        Return form.Controls.OfType(Of AxUdPdf)().Single()
    End Function

    Private Shared Function Item(form As Form, name As String) As ToolStripMenuItem
        ' The cast throws if the named member is not a menu item.
        Return CType(Member(form, name), ToolStripMenuItem)
    End Function

    Private Shared Function Member(form As Form, name As String) As Object
        ' Controls declared WithEvents are reached as properties, so GetProperty is used; an
        ' unknown name gives Nothing and GetValue then throws.
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form)
    End Function

    Private Shared Function Field(form As Form, name As String) As Object
        ' Plain fields such as the watermark ids are not properties, so they need GetField
        ' instead.
        Return form.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function
End Class
