' Tests of Form1, each through the form as Main creates it and the device stand-in, with the
' stand-in's drive C: and samples in a folder of each test's own.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' Each test builds a fresh temporary folder that serves as drive C:, holding an empty boot
    ''' file, an empty process file and a samples file, and points the device's two environment
    ''' settings at it. A 50 ms timer closes every modal box other than Form1 and records its
    ''' caption and private string fields, so tests on the UI thread never block. Open shows Form1,
    ''' whose load boots the device and loads the process. WaitFor pumps messages so the timers can
    ''' tick while a test waits.
    ''' </summary>
    Private ReadOnly drive As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly btlfile As String = Path.Combine(drive, "ADwin", "adwin9.btl")
    ''' <summary>
    ''' The extension's last digit selects the process slot in Load_Process, so .t91 loads process
    ''' no. 1.
    ''' </summary>
    Private ReadOnly process As String = Path.Combine(drive, "ADwin", "ADbasic", "samples_ADwin", "BAS_DMO1.t91")
    Private ReadOnly boxes As New List(Of String)     'texts of the error boxes closed
    Private ReadOnly closer As New Timer With {.Interval = 50}
    Private form As Form1

    Public Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(process))
        File.WriteAllText(btlfile, "")
        File.WriteAllText(process, "")
        ' Traced through Get_Par_All, one sample a cycle: 5 sets both MIN and MAX to 5, -2 lowers
        ' MIN, 9 raises MAX, and 4 changes neither, ending at MIN -2 and MAX 9.
        File.WriteAllLines(Path.Combine(drive, "samples.txt"), {"5", "-2", "9", "4"})
        Environment.SetEnvironmentVariable("ADWIN_C_DRIVE", drive)
        Environment.SetEnvironmentVariable("ADWIN_SAMPLES", Path.Combine(drive, "samples.txt"))
        ' The error box is modal: this closes each one that opens, keeping its texts.
        AddHandler closer.Tick,
            Sub()
                ' The list is a copy because closing a box removes it from OpenForms during the
                ' loop.
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If TypeOf box Is Form1 Then Continue For
                    Dim fields = box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                    ' Fields that are not strings give Nothing, which joins as empty text, so the
                    ' message text is found among the blanks.
                    boxes.Add(box.Text & ": " & String.Join(" ", fields.Select(Function(f) TryCast(f.GetValue(box), String))))
                    box.Close()
                Next
            End Sub
        closer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
        If form IsNot Nothing Then form.Dispose()
        ' Deleting the folder removes every file the test wrote; the next test's constructor sets
        ' the environment settings again.
        Directory.Delete(drive, True)
    End Sub

    ' Shown as Main shows it, so that Form1_Load boots the device and loads the process.
    Private Function Open() As Form1
        form = New Form1
        form.Show()
        Return form
    End Function

    Private Shared Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(5)
        ' Timing out does not fail here; the asserts that follow report it.
        Do Until done() OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub StartUp_BootsAndLoads_ThenEnablesStart()
        Open()
        Assert.Equal("Boot and load process successfully", form.Linfo.Text)
        Assert.True(form.BStart.Enabled)
        Assert.False(form.BStop.Enabled)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub Start_StartsProcessAndTimer()
        Open().BStart.PerformClick()
        Assert.Equal("Process started successfully", form.Linfo.Text)
        Assert.True(form.BStop.Enabled)
        Assert.False(form.BStart.Enabled)
        Assert.True(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Ticks_ShowMinAndMax_AndKeepThemOnceParameter10IsNotOne()
        Open().BStart.PerformClick()
        WaitFor(Function() form.TBmin.Text = "-2" AndAlso form.TBmax.Text = "9")
        Assert.Equal("-2", form.TBmin.Text)
        Assert.Equal("9", form.TBmax.Text)

        form.BStop.PerformClick()                   'Par_10 = 0
        ' With Par_10 at 0, any rewrite of this marker by a tick would show.
        form.TBmin.Text = "kept"
        Dim ticks As Integer
        AddHandler form.Timer1.Tick, Sub() ticks += 1
        ' Stop disables the timer, so it is enabled again to get ticks at all.
        form.Timer1.Enabled = True
        WaitFor(Function() ticks >= 3)
        Assert.Equal("kept", form.TBmin.Text)
        Assert.Equal("9", form.TBmax.Text)
    End Sub

    <Fact>
    Public Sub Stop_StopsProcessAndTimer()
        Open().BStart.PerformClick()
        form.BStop.PerformClick()
        Assert.Equal("Process stopped successfully", form.Linfo.Text)
        Assert.True(form.BStart.Enabled)
        Assert.False(form.BStop.Enabled)
        Assert.False(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub Quit_ClosesFormAndEndsMain()
        ' Main runs its own message loop, so the Quit click has to come from a timer tick;
        ' assigning form also lets Dispose clean it up.
        AddHandler closer.Tick,
            Sub()
                form = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                If form IsNot Nothing Then form.BQuit.PerformClick()
            End Sub
        Form1.Main()                                'returns once the form is closed
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub MissingBootFile_ReportsBootFailed_AndClearsTheError()
        File.Delete(btlfile)
        Open()
        Assert.Equal(1, boxes.Count)
        Assert.StartsWith("ADwin-Error: ", boxes(0))        'the caption, then the message
        Assert.Contains("ADwin-Error No.: 1 - Boot file not found", boxes(0))
        Assert.Equal("Boot ADwin System failed!", form.Linfo.Text.Trim())
        Assert.Equal(Drawing.Color.Red, form.Linfo.ForeColor)
        Assert.False(form.BStart.Enabled)

        ' A second check finds no error, so no second box opens and the label stays as it was.
        Assert.False(form.ADwin_Error_Check())      'the error is reported once
        Assert.Equal("Boot ADwin System failed!", form.Linfo.Text.Trim())
    End Sub

    <Fact>
    Public Sub MissingProcessFile_ReportsError()
        File.Delete(process)
        Open()
        Assert.Equal(1, boxes.Count)
        Assert.Equal("Error!", form.Linfo.Text)
        Assert.Equal(Drawing.Color.Red, form.Linfo.ForeColor)
        Assert.False(form.BStart.Enabled)
    End Sub

End Class
