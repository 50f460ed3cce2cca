''' <summary>
''' Lets the user pick a PDF and an output folder, then runs a bundled command-line tool to encrypt
''' the PDF with a password; the same tool also encrypts a configuration string. Both tool calls
''' quote each argument through QuoteArgument and start the process hidden with standard output
''' redirected. Each call reads all output before waiting for the tool to exit, then shows that
''' output or stores it.
''' </summary>
Public Class FrmMain
    Private Sub btnBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowser.Click
        If (Me.openFileDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Me.tbxPdfFile.Text = openFileDialog1.FileName
            ' Defaults the output folder to the PDF's own directory; btnSelect can change it
            ' afterwards.
            Me.tbxOutputFolder.Text = IO.Path.GetDirectoryName(Me.tbxPdfFile.Text)
        End If
    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click
        ' Seeding SelectedPath opens the dialog at the current output folder.
        folderBrowserDialog1.SelectedPath = Me.tbxOutputFolder.Text
        If (Me.folderBrowserDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
            Me.tbxOutputFolder.Text = Me.folderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        ' An empty file or folder field aborts silently; an empty password is still passed on.
        If (Me.tbxPdfFile.Text.Length = 0) Or (Me.tbxOutputFolder.Text.Length = 0) Then
            Exit Sub
        End If

        Dim toolPath As String = IO.Path.Combine(Application.StartupPath, "tools\UdPdfTools.exe")
        Dim toolArgs As String = String.Format("-input {0} -output {1} -password {2}", QuoteArgument(Me.tbxPdfFile.Text), QuoteArgument(Me.tbxOutputFolder.Text), QuoteArgument(tbxPassword.Text))

        Dim p As New Process()
        p.StartInfo.FileName = toolPath
        p.StartInfo.Arguments = toolArgs
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.CreateNoWindow = True
        p.Start()
        ' Reading output to the end before WaitForExit keeps the tool from blocking on a full
        ' output pipe, which would hang both processes.
        Dim toolOutput As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()

        Dim lineBreak = vbLf & vbCr
        ' Only exit code zero counts as success; any other code is shown together with the tool's
        ' output.
        If p.ExitCode = 0 Then
            MessageBox.Show("加密成功:" + lineBreak + toolOutput, "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("加密失败，错误码：" & p.ExitCode & lineBreak & toolOutput, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        p.Dispose()
    End Sub

    Private Sub btnConfigEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfigEncrypt.Click
        Dim toolPath As String = IO.Path.Combine(Application.StartupPath, "tools\UdPdfTools.exe")
        Dim toolArgs As String = String.Format("-encrypt {0}", QuoteArgument(Me.tbxConfig.Text))

        Dim p As New Process()
        p.StartInfo.FileName = toolPath
        p.StartInfo.Arguments = toolArgs
        p.StartInfo.UseShellExecute = False
        p.StartInfo.RedirectStandardOutput = True
        p.StartInfo.CreateNoWindow = True
        p.Start()
        Dim toolOutput As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()

        ' The tool's whole standard output becomes the encrypted config text; the exit code is not
        ' checked here.
        Me.tbxEncryptedConfig.Text = toolOutput
        p.Dispose()
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Wraps value in double quotes so the child process reads it as one argument under Windows
    ''' command-line parsing, where backslashes are literal except before a quote.
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder("""")
        Dim slashes As Integer = 0
        If value IsNot Nothing Then
            For Each ch As Char In value
                ' Backslashes are held back until the next character shows whether they precede a
                ' quote.
                If ch = "\"c Then
                    slashes += 1
                    Continue For
                End If
                If ch = """"c Then
                    ' Example: a\"b becomes a\\\"b, doubling the one backslash and adding one more
                    ' to escape the quote.
                    sb.Append("\"c, slashes * 2 + 1)
                Else
                    sb.Append("\"c, slashes)
                End If
                slashes = 0
                sb.Append(ch)
            Next
        End If
        ' Trailing backslashes are doubled so they don't escape the closing quote: C:\dir\ becomes
        ' "C:\dir\\", and Nothing becomes "".
        sb.Append("\"c, slashes * 2)
        sb.Append(""""c)
        Return sb.ToString()
    End Function
End Class
