<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.groupBox1 = New System.Windows.Forms.GroupBox
        Me.label5 = New System.Windows.Forms.Label
        Me.tbxEncryptedConfig = New System.Windows.Forms.TextBox
        Me.label3 = New System.Windows.Forms.Label
        Me.tbxConfig = New System.Windows.Forms.TextBox
        Me.label4 = New System.Windows.Forms.Label
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.tbxPassword = New System.Windows.Forms.TextBox
        Me.btnConfigEncrypt = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnEncrypt = New System.Windows.Forms.Button
        Me.label2 = New System.Windows.Forms.Label
        Me.btnSelect = New System.Windows.Forms.Button
        Me.tbxOutputFolder = New System.Windows.Forms.TextBox
        Me.label1 = New System.Windows.Forms.Label
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.btnBrowser = New System.Windows.Forms.Button
        Me.tbxPdfFile = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'groupBox1
        '
        Me.groupBox1.Location = New System.Drawing.Point(28, 201)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(447, 10)
        Me.groupBox1.TabIndex = 31
        Me.groupBox1.TabStop = False
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(57, 139)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(65, 12)
        Me.label5.TabIndex = 30
        Me.label5.Text = "加密密码："
        '
        'tbxEncryptedConfig
        '
        Me.tbxEncryptedConfig.Location = New System.Drawing.Point(57, 319)
        Me.tbxEncryptedConfig.Multiline = True
        Me.tbxEncryptedConfig.Name = "tbxEncryptedConfig"
        Me.tbxEncryptedConfig.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbxEncryptedConfig.Size = New System.Drawing.Size(389, 53)
        Me.tbxEncryptedConfig.TabIndex = 26
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(57, 222)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(347, 12)
        Me.label3.TabIndex = 25
        Me.label3.Text = "配置字符串加密（不同参数间用""&&""分隔，参数和值用""=""分隔)："
        '
        'tbxConfig
        '
        Me.tbxConfig.Location = New System.Drawing.Point(57, 237)
        Me.tbxConfig.Multiline = True
        Me.tbxConfig.Name = "tbxConfig"
        Me.tbxConfig.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbxConfig.Size = New System.Drawing.Size(389, 53)
        Me.tbxConfig.TabIndex = 24
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(57, 292)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(281, 12)
        Me.label4.TabIndex = 28
        Me.label4.Text = "如：EnableCopy=true&&EnablePrint=false&&Somthing"
        '
        'tbxPassword
        '
        Me.tbxPassword.Location = New System.Drawing.Point(128, 136)
        Me.tbxPassword.Name = "tbxPassword"
        Me.tbxPassword.Size = New System.Drawing.Size(235, 21)
        Me.tbxPassword.TabIndex = 29
        '
        'btnConfigEncrypt
        '
        Me.btnConfigEncrypt.Location = New System.Drawing.Point(360, 292)
        Me.btnConfigEncrypt.Name = "btnConfigEncrypt"
        Me.btnConfigEncrypt.Size = New System.Drawing.Size(86, 26)
        Me.btnConfigEncrypt.TabIndex = 27
        Me.btnConfigEncrypt.Text = "加密(&C)"
        Me.btnConfigEncrypt.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(356, 388)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(90, 29)
        Me.btnExit.TabIndex = 23
        Me.btnExit.Text = "退出(&X)"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnEncrypt
        '
        Me.btnEncrypt.Location = New System.Drawing.Point(233, 163)
        Me.btnEncrypt.Name = "btnEncrypt"
        Me.btnEncrypt.Size = New System.Drawing.Size(130, 31)
        Me.btnEncrypt.TabIndex = 22
        Me.btnEncrypt.Text = "执行加密(&E)"
        Me.btnEncrypt.UseVisualStyleBackColor = True
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(57, 76)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(149, 12)
        Me.label2.TabIndex = 21
        Me.label2.Text = "选择加密后的文件存放目录"
        '
        'btnSelect
        '
        Me.btnSelect.Location = New System.Drawing.Point(371, 95)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 20
        Me.btnSelect.Text = "浏览(&S)..."
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'tbxOutputFolder
        '
        Me.tbxOutputFolder.Location = New System.Drawing.Point(57, 97)
        Me.tbxOutputFolder.Name = "tbxOutputFolder"
        Me.tbxOutputFolder.ReadOnly = True
        Me.tbxOutputFolder.Size = New System.Drawing.Size(306, 21)
        Me.tbxOutputFolder.TabIndex = 19
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(57, 24)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(119, 12)
        Me.label1.TabIndex = 18
        Me.label1.Text = "选择要加密的PDF文件"
        '
        'openFileDialog1
        '
        Me.openFileDialog1.Filter = "PDF文件|*.pdf"
        '
        'btnBrowser
        '
        Me.btnBrowser.Location = New System.Drawing.Point(371, 43)
        Me.btnBrowser.Name = "btnBrowser"
        Me.btnBrowser.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowser.TabIndex = 17
        Me.btnBrowser.Text = "浏览(&B)..."
        Me.btnBrowser.UseVisualStyleBackColor = True
        '
        'tbxPdfFile
        '
        Me.tbxPdfFile.Location = New System.Drawing.Point(57, 45)
        Me.tbxPdfFile.Name = "tbxPdfFile"
        Me.tbxPdfFile.ReadOnly = True
        Me.tbxPdfFile.Size = New System.Drawing.Size(306, 21)
        Me.tbxPdfFile.TabIndex = 16
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(502, 441)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.tbxEncryptedConfig)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.tbxConfig)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.tbxPassword)
        Me.Controls.Add(Me.btnConfigEncrypt)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnEncrypt)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.tbxOutputFolder)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.btnBrowser)
        Me.Controls.Add(Me.tbxPdfFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "FrmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PelbeDex Secure PDF Encrypt Sampe"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents tbxEncryptedConfig As System.Windows.Forms.TextBox
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents tbxConfig As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private WithEvents tbxPassword As System.Windows.Forms.TextBox
    Private WithEvents btnConfigEncrypt As System.Windows.Forms.Button
    Private WithEvents btnExit As System.Windows.Forms.Button
    Private WithEvents btnEncrypt As System.Windows.Forms.Button
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents btnSelect As System.Windows.Forms.Button
    Private WithEvents tbxOutputFolder As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private WithEvents btnBrowser As System.Windows.Forms.Button
    Private WithEvents tbxPdfFile As System.Windows.Forms.TextBox

End Class
