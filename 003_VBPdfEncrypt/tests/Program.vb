Imports System.Reflection

''' <summary>
''' Mono takes a program's folder from the process's first argument, which under the test host is
''' the host's folder. A test whose program runs tools\UdPdfTools.exe from its folder therefore runs
''' again in a process of this assembly, whose folder holds the program's files and tools.
''' </summary>
Module Program
    Function Main(args As String()) As Integer
        Try
            GetType(FrmMainTests).GetMethod(args(0)).Invoke(New FrmMainTests(), Nothing)
            Return 0
        Catch e As TargetInvocationException
            Console.WriteLine(e.InnerException)
            Return 1
        End Try
    End Function

    ''' <summary>
    ''' In the test host: runs the named test in a process of this assembly, passes when it passes,
    ''' and returns True. In that process: returns False, and the test goes on.
    ''' </summary>
    Function RanInProgramFolder(test As String) As Boolean
        If Assembly.GetEntryAssembly() Is GetType(Program).Assembly Then
            Return False
        End If
        Dim info As New ProcessStartInfo("mono", """" & New Uri(GetType(Program).Assembly.CodeBase).LocalPath & """ " & test)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        Using child As Process = Process.Start(info)
            Dim output = child.StandardOutput.ReadToEndAsync(), errors = child.StandardError.ReadToEndAsync()
            If Not child.WaitForExit(60000) Then child.Kill()
            child.WaitForExit()
            Xunit.Assert.True(child.ExitCode = 0, "Exit code " & child.ExitCode & ": " & output.Result & errors.Result)
        End Using
        Return True
    End Function
End Module
