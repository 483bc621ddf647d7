<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test works in a fresh folder holding the program's shipped data files, as the program
''' runs from its own folder, and reaches the private handlers the program's events call.
''' </summary>
Module TestFolder
    Function UseWorkFolder() As String
        Dim folder = Path.Combine(Path.GetTempPath(), "PCInfo.Tests", Guid.NewGuid().ToString())
        Directory.CreateDirectory(folder)
        For Each name In {"MyPCInfo1.dat", "BackupPingStatusV15.dat"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name), Path.Combine(folder, name))
        Next
        Environment.CurrentDirectory = folder
        Return folder
    End Function

    Function OpenPanel() As FrmSupportInfo
        UseWorkFolder()
        Dim panel As New FrmSupportInfo
        panel.Show()
        Return panel
    End Function

    ''' <summary>Line 17 of the ping file is the second ping address.</summary>
    Sub UseUnansweredSecondPingTarget()
        Dim lines = File.ReadAllLines(BackupPingStatusV15FileName)
        lines(16) = "nohost.invalid"
        File.WriteAllLines(BackupPingStatusV15FileName, lines)
    End Sub

    Sub Raise(panel As FrmSupportInfo, handler As String, e As EventArgs)
        GetType(FrmSupportInfo).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(panel, {Nothing, e})
    End Sub

    Function WaitFor(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until condition() OrElse DateTime.Now > deadline
            Threading.Thread.Sleep(200)
            Application.DoEvents()
        Loop
        Return condition()
    End Function
End Module
