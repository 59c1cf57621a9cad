' Stand-in for eventlogsmgr.exe, the outside event log manager that APPCtrlInfo starts:
' it appends each message it is given, with the date and time, as one line to
' eventlogsmgr.log in the working directory it is started in.
Module Program

    Sub Main(args As String())
        For Each message As String In args
            IO.File.AppendAllText("eventlogsmgr.log", Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & Environment.NewLine)
        Next
    End Sub
End Module
