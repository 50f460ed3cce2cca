<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 必需的设计器变量。
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' 清理所有正在使用的资源。
    ''' </summary>
    ''' <param name="disposing">如果应释放托管资源，为 true；否则为 false。</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso (Not components Is Nothing) Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' 设计器支持所需的方法 - 不要
    ''' 使用代码编辑器修改此方法的内容。
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpenResource = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuClose = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuZoomFitWidth = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuZoomFitPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuZoomActual = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuZoomIn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuZoomOut = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuRotateLeft = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRotateRight = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuGotoFirstPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGotoPrevPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGotoNextPage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuGotoLastPage = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuToolBar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBookmark = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuFullScreen = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuSecurity = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAllowCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAllowPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAllowCapture = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuWaterMark = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWebSite = New System.Windows.Forms.ToolStripMenuItem
        Me.openFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.AxUdPdf1 = New AxUdPdfLib.AxUdPdf
        Me.menuStrip1.SuspendLayout()
        CType(Me.AxUdPdf1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'menuStrip1
        '
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuSecurity, Me.mnuHelp})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(779, 25)
        Me.menuStrip1.TabIndex = 2
        Me.menuStrip1.Text = "menuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpenFile, Me.mnuOpenResource, Me.mnuPrint, Me.mnuClose, Me.toolStripMenuItem1, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(58, 21)
        Me.mnuFile.Text = "文件(&F)"
        '
        'mnuOpenFile
        '
        Me.mnuOpenFile.Name = "mnuOpenFile"
        Me.mnuOpenFile.Size = New System.Drawing.Size(151, 22)
        Me.mnuOpenFile.Text = "打开文件(&O)..."
        '
        'mnuOpenResource
        '
        Me.mnuOpenResource.Name = "mnuOpenResource"
        Me.mnuOpenResource.Size = New System.Drawing.Size(151, 22)
        Me.mnuOpenResource.Text = "打开资源(&R)"
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(151, 22)
        Me.mnuPrint.Text = "打印(&P)..."
        '
        'mnuClose
        '
        Me.mnuClose.Name = "mnuClose"
        Me.mnuClose.Size = New System.Drawing.Size(151, 22)
        Me.mnuClose.Text = "关闭(&C)"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(148, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(151, 22)
        Me.mnuExit.Text = "退出(&X)"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuZoomFitWidth, Me.mnuZoomFitPage, Me.mnuZoomActual, Me.toolStripMenuItem3, Me.mnuZoomIn, Me.mnuZoomOut, Me.toolStripMenuItem4, Me.mnuRotateLeft, Me.mnuRotateRight, Me.toolStripMenuItem5, Me.mnuGotoFirstPage, Me.mnuGotoPrevPage, Me.mnuGotoNextPage, Me.mnuGotoLastPage, Me.toolStripMenuItem7, Me.mnuToolBar, Me.mnuBookmark, Me.toolStripMenuItem2, Me.mnuFullScreen})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(60, 21)
        Me.mnuView.Text = "查看(&V)"
        '
        'mnuZoomFitWidth
        '
        Me.mnuZoomFitWidth.Name = "mnuZoomFitWidth"
        Me.mnuZoomFitWidth.Size = New System.Drawing.Size(155, 22)
        Me.mnuZoomFitWidth.Text = "适应宽度"
        '
        'mnuZoomFitPage
        '
        Me.mnuZoomFitPage.Name = "mnuZoomFitPage"
        Me.mnuZoomFitPage.Size = New System.Drawing.Size(155, 22)
        Me.mnuZoomFitPage.Text = "适应页面"
        '
        'mnuZoomActual
        '
        Me.mnuZoomActual.Name = "mnuZoomActual"
        Me.mnuZoomActual.Size = New System.Drawing.Size(155, 22)
        Me.mnuZoomActual.Text = "实际大小"
        '
        'toolStripMenuItem3
        '
        Me.toolStripMenuItem3.Name = "toolStripMenuItem3"
        Me.toolStripMenuItem3.Size = New System.Drawing.Size(152, 6)
        '
        'mnuZoomIn
        '
        Me.mnuZoomIn.Name = "mnuZoomIn"
        Me.mnuZoomIn.Size = New System.Drawing.Size(155, 22)
        Me.mnuZoomIn.Text = "放大"
        '
        'mnuZoomOut
        '
        Me.mnuZoomOut.Name = "mnuZoomOut"
        Me.mnuZoomOut.Size = New System.Drawing.Size(155, 22)
        Me.mnuZoomOut.Text = "缩小"
        '
        'toolStripMenuItem4
        '
        Me.toolStripMenuItem4.Name = "toolStripMenuItem4"
        Me.toolStripMenuItem4.Size = New System.Drawing.Size(152, 6)
        '
        'mnuRotateLeft
        '
        Me.mnuRotateLeft.Name = "mnuRotateLeft"
        Me.mnuRotateLeft.Size = New System.Drawing.Size(155, 22)
        Me.mnuRotateLeft.Text = "顺时针旋转90°"
        '
        'mnuRotateRight
        '
        Me.mnuRotateRight.Name = "mnuRotateRight"
        Me.mnuRotateRight.Size = New System.Drawing.Size(155, 22)
        Me.mnuRotateRight.Text = "逆时针旋转90°"
        '
        'toolStripMenuItem5
        '
        Me.toolStripMenuItem5.Name = "toolStripMenuItem5"
        Me.toolStripMenuItem5.Size = New System.Drawing.Size(152, 6)
        '
        'mnuGotoFirstPage
        '
        Me.mnuGotoFirstPage.Name = "mnuGotoFirstPage"
        Me.mnuGotoFirstPage.Size = New System.Drawing.Size(155, 22)
        Me.mnuGotoFirstPage.Text = "首页"
        '
        'mnuGotoPrevPage
        '
        Me.mnuGotoPrevPage.Name = "mnuGotoPrevPage"
        Me.mnuGotoPrevPage.Size = New System.Drawing.Size(155, 22)
        Me.mnuGotoPrevPage.Text = "上页"
        '
        'mnuGotoNextPage
        '
        Me.mnuGotoNextPage.Name = "mnuGotoNextPage"
        Me.mnuGotoNextPage.Size = New System.Drawing.Size(155, 22)
        Me.mnuGotoNextPage.Text = "下页"
        '
        'mnuGotoLastPage
        '
        Me.mnuGotoLastPage.Name = "mnuGotoLastPage"
        Me.mnuGotoLastPage.Size = New System.Drawing.Size(155, 22)
        Me.mnuGotoLastPage.Text = "尾页"
        '
        'toolStripMenuItem7
        '
        Me.toolStripMenuItem7.Name = "toolStripMenuItem7"
        Me.toolStripMenuItem7.Size = New System.Drawing.Size(152, 6)
        '
        'mnuToolBar
        '
        Me.mnuToolBar.Checked = True
        Me.mnuToolBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuToolBar.Name = "mnuToolBar"
        Me.mnuToolBar.Size = New System.Drawing.Size(155, 22)
        Me.mnuToolBar.Text = "工具栏"
        '
        'mnuBookmark
        '
        Me.mnuBookmark.Checked = True
        Me.mnuBookmark.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuBookmark.Name = "mnuBookmark"
        Me.mnuBookmark.Size = New System.Drawing.Size(155, 22)
        Me.mnuBookmark.Text = "书签"
        '
        'toolStripMenuItem2
        '
        Me.toolStripMenuItem2.Name = "toolStripMenuItem2"
        Me.toolStripMenuItem2.Size = New System.Drawing.Size(152, 6)
        '
        'mnuFullScreen
        '
        Me.mnuFullScreen.Name = "mnuFullScreen"
        Me.mnuFullScreen.Size = New System.Drawing.Size(155, 22)
        Me.mnuFullScreen.Text = "全屏显示"
        '
        'mnuSecurity
        '
        Me.mnuSecurity.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAllowCopy, Me.mnuAllowPrint, Me.mnuAllowCapture, Me.ToolStripMenuItem6, Me.mnuWaterMark})
        Me.mnuSecurity.Name = "mnuSecurity"
        Me.mnuSecurity.Size = New System.Drawing.Size(59, 21)
        Me.mnuSecurity.Text = "安全(&S)"
        '
        'mnuAllowCopy
        '
        Me.mnuAllowCopy.Checked = True
        Me.mnuAllowCopy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuAllowCopy.Name = "mnuAllowCopy"
        Me.mnuAllowCopy.Size = New System.Drawing.Size(124, 22)
        Me.mnuAllowCopy.Text = "允许复制"
        '
        'mnuAllowPrint
        '
        Me.mnuAllowPrint.Checked = True
        Me.mnuAllowPrint.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuAllowPrint.Name = "mnuAllowPrint"
        Me.mnuAllowPrint.Size = New System.Drawing.Size(124, 22)
        Me.mnuAllowPrint.Text = "允许打印"
        '
        'mnuAllowCapture
        '
        Me.mnuAllowCapture.Checked = True
        Me.mnuAllowCapture.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuAllowCapture.Name = "mnuAllowCapture"
        Me.mnuAllowCapture.Size = New System.Drawing.Size(124, 22)
        Me.mnuAllowCapture.Text = "允许截图"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(121, 6)
        '
        'mnuWaterMark
        '
        Me.mnuWaterMark.Name = "mnuWaterMark"
        Me.mnuWaterMark.Size = New System.Drawing.Size(124, 22)
        Me.mnuWaterMark.Text = "动态水印"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout, Me.mnuWebSite})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(61, 21)
        Me.mnuHelp.Text = "帮助(&H)"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(120, 22)
        Me.mnuAbout.Text = "关于(&A)"
        '
        'mnuWebSite
        '
        Me.mnuWebSite.Name = "mnuWebSite"
        Me.mnuWebSite.Size = New System.Drawing.Size(120, 22)
        Me.mnuWebSite.Text = "网站(&W)"
        '
        'openFileDialog
        '
        Me.openFileDialog.DefaultExt = "pdf"
        Me.openFileDialog.Filter = "PDF 文件|*.pdf"
        '
        'AxUdPdf1
        '
        Me.AxUdPdf1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AxUdPdf1.Enabled = True
        Me.AxUdPdf1.Location = New System.Drawing.Point(0, 25)
        Me.AxUdPdf1.Name = "AxUdPdf1"
        Me.AxUdPdf1.OcxState = CType(resources.GetObject("AxUdPdf1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxUdPdf1.Size = New System.Drawing.Size(779, 506)
        Me.AxUdPdf1.TabIndex = 3
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 531)
        Me.Controls.Add(Me.AxUdPdf1)
        Me.Controls.Add(Me.menuStrip1)
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PelbeDex PDF Sampe for Windows"
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        CType(Me.AxUdPdf1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents menuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuOpenResource As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuClose As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuZoomFitWidth As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuZoomFitPage As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuZoomActual As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuZoomIn As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuZoomOut As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuRotateLeft As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuRotateRight As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuGotoFirstPage As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuGotoPrevPage As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuGotoNextPage As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuGotoLastPage As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuToolBar As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuBookmark As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuFullScreen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuSecurity As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAllowCopy As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAllowPrint As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAllowCapture As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuWebSite As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuWaterMark As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AxUdPdf1 As AxUdPdfLib.AxUdPdf
End Class
