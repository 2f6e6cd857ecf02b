' Stand-in for the control ADWINCONTROLLib and the data-acquisition device behind it. The device is
' kept in memory; its running process measures by taking the samples of the text file that the
' setting ADWIN_SAMPLES names, one integer a line. The setting ADWIN_C_DRIVE names the folder that
' stands for drive C: on this machine.

Public Interface ADwin
    Property DeviceNo As Integer
    Property Show_Errors As Integer
    Property Last_Error As Integer
    Sub Boot(ByVal file As String)
    Sub Load_Process(ByVal file As String)
    Sub Start_Process(ByVal no As Integer)
    Sub Stop_Process(ByVal no As Integer)
    Sub Get_Par_All(ByRef Data As Integer)
    Function Get_Last_Error_Text(ByVal no As Integer) As String
End Interface

Public Class ADwinClass
    Implements ADwin

    Private Const ERR_BOOT_FILE As Integer = 1
    Private Const ERR_NOT_BOOTED As Integer = 2
    Private Const ERR_PROCESS_FILE As Integer = 3
    Private Const ERR_NOT_LOADED As Integer = 4

    Private booted As Boolean
    Private loaded(9) As Boolean                'loaded(n): process no. n is loaded
    Private par(80) As Integer                  'par(n) is Par_n; par(0) is not used
    Private samples As New List(Of Integer)
    Private taken As Integer                    'samples taken since the start

    Public Property DeviceNo As Integer Implements ADwin.DeviceNo
    Public Property Show_Errors As Integer Implements ADwin.Show_Errors
    Public Property Last_Error As Integer Implements ADwin.Last_Error

    Public Sub Boot(ByVal file As String) Implements ADwin.Boot
        If Not IO.File.Exists(LocalPath(file)) Then
            Last_Error = ERR_BOOT_FILE
            Exit Sub
        End If
        booted = True
        Array.Clear(loaded, 0, loaded.Length)
        Array.Clear(par, 0, par.Length)
    End Sub

    Public Sub Load_Process(ByVal file As String) Implements ADwin.Load_Process
        Dim local As String = LocalPath(file)
        Dim ext As String = Path.GetExtension(local)
        If Not booted Then
            Last_Error = ERR_NOT_BOOTED
        ElseIf Not IO.File.Exists(local) Then
            Last_Error = ERR_PROCESS_FILE
        Else
            loaded(CInt(ext.Substring(ext.Length - 1))) = True    '.t91 is process no. 1
        End If
    End Sub

    Public Sub Start_Process(ByVal no As Integer) Implements ADwin.Start_Process
        If Not IsLoaded(no) Then Exit Sub
        par(10) = 1                             'Par_10 = 1 while the process runs
        samples = ReadSamples()
        taken = 0
    End Sub

    Public Sub Stop_Process(ByVal no As Integer) Implements ADwin.Stop_Process
        If Not IsLoaded(no) Then Exit Sub
        par(10) = 0
    End Sub

    ' Data is the first of 80 Integers in the caller's array; each call is one cycle of the process.
    Public Sub Get_Par_All(ByRef Data As Integer) Implements ADwin.Get_Par_All
        If Not booted Then
            Last_Error = ERR_NOT_BOOTED
            Exit Sub
        End If
        If par(10) = 1 AndAlso taken < samples.Count Then
            Dim sample As Integer = samples(taken)
            If taken = 0 OrElse sample < par(1) Then par(1) = sample    'MIN
            If taken = 0 OrElse sample > par(2) Then par(2) = sample    'MAX
            taken += 1
        End If
        For i As Integer = 0 To 79
            Unsafe.Add(Data, i) = par(i + 1)
        Next
    End Sub

    Public Function Get_Last_Error_Text(ByVal no As Integer) As String Implements ADwin.Get_Last_Error_Text
        Select Case no
            Case ERR_BOOT_FILE : Return "Boot file not found"
            Case ERR_NOT_BOOTED : Return "Device not booted"
            Case ERR_PROCESS_FILE : Return "Process file not found"
            Case ERR_NOT_LOADED : Return "Process not loaded"
            Case Else : Return "Unknown error"
        End Select
    End Function

    Private Function IsLoaded(ByVal no As Integer) As Boolean
        If Not loaded(no) Then Last_Error = ERR_NOT_LOADED
        Return loaded(no)
    End Function

    Private Shared Function LocalPath(ByVal file As String) As String
        Dim drive As String = Environment.GetEnvironmentVariable("ADWIN_C_DRIVE")
        If drive = "" Then Return file
        If file.StartsWith("c:", StringComparison.OrdinalIgnoreCase) Then file = drive & file.Substring(2)
        Return file.Replace("\"c, "/"c)
    End Function

    Private Shared Function ReadSamples() As List(Of Integer)
        Dim list As New List(Of Integer)
        Dim file As String = Environment.GetEnvironmentVariable("ADWIN_SAMPLES")
        If file <> "" AndAlso IO.File.Exists(file) Then
            For Each line As String In IO.File.ReadAllLines(file)
                list.Add(CInt(line))
            Next
        End If
        Return list
    End Function

End Class
