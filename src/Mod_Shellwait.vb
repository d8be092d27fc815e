''' <summary>
''' Runs an external program with the given arguments in a normal window and blocks the caller until
''' it exits; any exception while starting or waiting shows a message box naming the file instead of
''' propagating.
''' </summary>
Module Mod_Shellwait

    Sub ShellWait(FileName As String, Arguments As String)

        Try
            Dim myProcess As New Process()

            myProcess.StartInfo.FileName = FileName
            myProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal
            myProcess.StartInfo.Arguments = Arguments
            myProcess.Start()
            myProcess.WaitForExit()
            myProcess.Close()
        Catch
            MessageBox.Show("Could not start process " + FileName, "Error")
        End Try
    End Sub
End Module
