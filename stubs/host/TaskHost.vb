' Stand-in for the desktop client (the host program), which can't be had here. Started as
'     mono TaskHost.exe DATA.csv STATE.xml
' it opens DATA.csv as the active data set WORK.<file name>, creates the task, restores STATE.xml
' into it when the file exists, connects and shows it. On Run it prints the task's program to
' standard output and saves the task's state to STATE.xml; on Cancel it changes nothing.
Module TaskHost

    <STAThread>
    Function Main(ByVal args As String()) As Integer
        If args.Length <> 2 Then
            Console.Error.WriteLine("usage: TaskHost.exe DATA.csv STATE.xml")
            Return 2
        End If
        Dim task As New ConditionalHighlightingTask()
        If File.Exists(args(1)) Then
            task.XmlState = File.ReadAllText(args(1))
        End If
        task.Connect(New TaskConsumer(New CsvTaskData(args(0), "WORK")))
        If task.Show(Nothing) = ShowResult.RunNow Then
            Console.WriteLine(task.SasCode)
            File.WriteAllText(args(1), task.XmlState)
        End If
        task.Disconnect()
        Return 0
    End Function

End Module
