Imports System.Reflection

''' <summary>
''' Drives a program's window as a user does; the VBPdfEncrypt tests share this file.
''' </summary>
Friend Module Start
    ''' <summary>
    ''' Makes and shows the main form as the program's start does: My.Application's OnCreateMainForm.
    ''' </summary>
    Function MainForm(program As Assembly) As Form
        Dim appType As Type = program.GetType(program.GetName().Name & ".My.MyApplication")
        Dim app As Object = Activator.CreateInstance(appType, True)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
        appType.GetMethod("OnCreateMainForm", flags).Invoke(app, Nothing)
        Dim form As Form = CType(appType.GetProperty("MainForm", flags).GetValue(app), Form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Answers the next modal box or dialog that opens with the given action.
    ''' </summary>
    Sub Answer(answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim modal As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
                If modal IsNot Nothing Then
                    timer.Dispose()
                    answer(modal)
                End If
            End Sub
        timer.Start()
    End Sub
End Module
