Imports System.Reflection
Imports PdfSharp.Pdf.IO
Imports Xunit

Public Class FrmMainTests
    <Fact>
    Public Sub StartOpensTheEncryptDialog()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Assert.True(form.Visible)
            Assert.Equal("PelbeDex Secure PDF Encrypt Sampe", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub BrowseSetsTheOutputFolderToThePdfsFolder()
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Dim pdf As String = SamplePdf()
            ' Browse picks the file through the real open dialog, which also sets the output
            ' folder as a side effect.
            Browse(form, pdf)
            Assert.Equal(pdf, Box(form, "tbxPdfFile").Text)
            ' The output folder is the folder that holds the chosen PDF.
            Assert.Equal(IO.Path.GetDirectoryName(pdf), Box(form, "tbxOutputFolder").Text)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptShowsTheToolsOutputAndTheFileOpensOnlyWithThePassword()
        ' In the test host this reruns the whole test in a child process and returns here; inside
        ' that child it returns False and the body runs.
        If Program.RanInProgramFolder(NameOf(EncryptShowsTheToolsOutputAndTheFileOpensOnlyWithThePassword)) Then Return
        ' Blanks, quotes and a trailing backslash must reach the tool as they are.
        Dim password As String = "a ""quoted"" pass\"
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Browse(form, SamplePdf())
            Box(form, "tbxPassword").Text = password
            Dim shown As String() = Click(form, "btnEncrypt")
            Assert.Equal("Success", shown(0))
            ' The output keeps the input name and inserts "encrypted" before the extension:
            ' "sample file.pdf" becomes "sample file.encrypted.pdf" in the output folder.
            Dim written As String = IO.Path.Combine(Box(form, "tbxOutputFolder").Text, "sample file.encrypted.pdf")
            Assert.Contains(written, shown(1))
            Assert.Throws(Of PdfReaderException)(Function() PdfReader.Open(written, PdfDocumentOpenMode.Import))
            ' With the password, the file opens and keeps the two pages SamplePdf wrote.
            Assert.Equal(2, PdfReader.Open(written, password, PdfDocumentOpenMode.Import).PageCount)
        End Using
    End Sub

    <Fact>
    Public Sub EncryptWithoutPasswordShowsTheFailureWithTheExitCode()
        If Program.RanInProgramFolder(NameOf(EncryptWithoutPasswordShowsTheFailureWithTheExitCode)) Then Return
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Browse(form, SamplePdf())
            Dim shown As String() = Click(form, "btnEncrypt")
            Assert.Equal("Error", shown(0))
            Assert.Contains("错误码：5", shown(1))
        End Using
    End Sub

    <Fact>
    Public Sub ConfigEncryptFillsTheLowerBox()
        If Program.RanInProgramFolder(NameOf(ConfigEncryptFillsTheLowerBox)) Then Return
        Using form As Form = Start.MainForm(GetType(FrmMain).Assembly)
            Box(form, "tbxConfig").Text = "EnableCopy=true&EnablePrint=false"
            CType(Member(form, "btnConfigEncrypt"), Button).PerformClick()
            Dim encrypted As Byte() = Convert.FromBase64String(Box(form, "tbxEncryptedConfig").Text.Trim())
            ' An AES block of IV, then the text's blocks.
            Assert.True(encrypted.Length >= 48 AndAlso encrypted.Length Mod 16 = 0)
            ' A long text gives more output than a pipe holds; the box still fills.
            Box(form, "tbxConfig").Text = "Watermark=" & New String("密"c, 30000)
            CType(Member(form, "btnConfigEncrypt"), Button).PerformClick()
            Assert.True(Convert.FromBase64String(Box(form, "tbxEncryptedConfig").Text.Trim()).Length > 90000)
        End Using
    End Sub

    Private Shared Function SamplePdf() As String
        ' Each call makes a fresh random folder, so tests never share or overwrite each other's
        ' output; the blank in the file name tests quoting of paths.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        Dim path As String = IO.Path.Combine(folder, "sample file.pdf")
        Dim doc As New PdfSharp.Pdf.PdfDocument()
        doc.AddPage()
        doc.AddPage()
        doc.Save(path)
        Return path
    End Function

    Private Shared Sub Browse(form As Form, pdf As String)
        CType(Member(form, "openFileDialog1"), OpenFileDialog).FileName = pdf
        ' Answer is queued before the click because the click blocks in the modal dialog until it
        ' is accepted.
        Start.Answer(Sub(dialog) CType(dialog.AcceptButton, Button).PerformClick())
        CType(Member(form, "btnBrowser"), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks the button and returns the caption and text of the message box it shows.
    ''' </summary>
    Private Shared Function Click(form As Form, button As String) As String()
        ' If no message box appears, shown stays Nothing and callers fail when they index it.
        Dim shown As String() = Nothing
        Start.Answer(Sub(box)
                         ' The box's text is read from its private msgbox_text field, so Click
                         ' works only with a message box form that has that field.
                         shown = {box.Text, CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))}
                         box.Close()
                     End Sub)
        CType(Member(form, button), Button).PerformClick()
        Return shown
    End Function

    Private Shared Function Box(form As Form, name As String) As TextBox
        Return CType(Member(form, name), TextBox)
    End Function

    Private Shared Function Member(form As Form, name As String) As Object
        ' Only non-public properties are searched, so a public member of that name is not found.
        Return form.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function
End Class
