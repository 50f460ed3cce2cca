Imports System.Reflection

Friend Module Start
    ''' <summary>
    ''' Makes the main form as the program's start makes it: My.Application's OnCreateMainForm.
    ''' </summary>
    Function MainForm() As Form
        Dim appType As Type = GetType(VBPdfWin.FrmMain).Assembly.GetType("VBPdfWin.My.MyApplication")
        Dim app As Object = Activator.CreateInstance(appType, True)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        appType.GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form As Form = CType(appType.GetProperty("MainForm", flags).GetValue(app), Form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function
End Module
