Option Strict Off
Option Explicit On 

Public Class Form1
    Inherits System.Windows.Forms.Form

    '***************************************************************************
    '* Function:  Starting and stopping timer-controlled -> (ADBasic
    '*            process no. 1 BAS_DMO1.bas) and read out of parameters
    '***************************************************************************

    <STAThread()> _
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub 'main
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    Private AxADwin1 As ADWINCONTROLLib.ADwin                    'definition ADwin Module

    Private INDEX_PAR_MIN As Integer = 1
    Private INDEX_PAR_MAX As Integer = 2
    Private INDEX_PAR_10 As Integer = 10

    Private btlfile As String = "c:\ADwin\adwin9.btl"
    Private process As String = "C:\ADwin\ADbasic\samples_ADwin\BAS_DMO1.t91"

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AxADwin1 = New ADWINCONTROLLib.ADwinClass

        With AxADwin1
            .DeviceNo = 336                                      'ADwin(Pro) system no.= 336
            .Show_Errors = 0                                      'no ADwin error masseges

            .Boot(btlfile)                    'boot ADwin system
            If ADwin_Error_Check() Then                              'boot successfully ?
                Linfo.ForeColor = System.Drawing.Color.Red
                Linfo.Text = " Boot ADwin System failed!"
                Exit Sub
            End If

            .Load_Process(process)                                 'load Processe no. 1
            If ADwin_Error_Check() Then                 'load process successfully ?
                Exit Sub                                      'no
            End If
        End With

        Linfo.ForeColor = System.Drawing.Color.Black
        Linfo.Text = "Boot and load process successfully"
        ' Start is enabled only after both boot and load succeed. Otherwise it stays disabled from
        ' the designer.
        BStart.Enabled = True

    End Sub

    Private Sub BStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStart.Click

        ' The buttons switch before the call, so after a failed start only Stop is enabled.
        BStop.Enabled = True
        BStart.Enabled = False

        AxADwin1.Start_Process(1)
        If ADwin_Error_Check() Then                      ' start successfully ?
            Exit Sub                        ' no
        End If

        Timer1.Enabled = True
        Linfo.ForeColor = System.Drawing.Color.Black
        Linfo.Text = "Process started successfully"
    End Sub

    Private Sub BStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BStop.Click

        BStop.Enabled = False
        BStart.Enabled = True

        AxADwin1.Stop_Process(1)
        If ADwin_Error_Check() Then                      ' stop successfully?
            Exit Sub                        ' no
        End If

        Linfo.ForeColor = System.Drawing.Color.Black
        Linfo.Text = "Process stopped successfully"
        Timer1.Enabled = False

    End Sub

    Private Sub BQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BQuit.Click
        Close()
    End Sub

    ''' <summary>
    ''' Returns True when the control reports an error, after stopping polling, showing the error,
    ''' clearing it and marking the status red. Returns False and changes nothing when Last_Error is
    ''' 0.
    ''' </summary>
    Function ADwin_Error_Check() As Boolean

        Dim last_err As Integer

        ADwin_Error_Check = False            'default: no error

        last_err = AxADwin1.Last_Error       'read ADwin last error

        If last_err = 0 Then                 'no ADwin error
            Exit Function
        End If

        ' The timer is stopped before the modal box, because ticks keep firing while it is open
        ' and would stack further dialogs.
        Timer1.Enabled = False

        MessageBox.Show( _
          "ADwin-Error No.: " & CStr(last_err) & " - " & AxADwin1.Get_Last_Error_Text(last_err), _
          "ADwin-Error", _
          MessageBoxButtons.OK, _
          MessageBoxIcon.Error _
        )

        ' Without clearing it, the next check would report the same error again.
        AxADwin1.Last_Error = 0

        Linfo.ForeColor = System.Drawing.Color.Red
        Linfo.Text = "Error!"
        ADwin_Error_Check = True

    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim data(80) As Integer

        ' Passing the first element lets the call fill the array from data(1) onward. data(0) is
        ' never read, so data(n) lines up with parameter n, which the INDEX_PAR constants rely on.
        AxADwin1.Get_Par_All(data(1))        'read all parameters from ADwin system

        If ADwin_Error_Check() Then          'error ?
            Exit Sub
        End If

        ' The boxes keep the last shown values until Par_10 reads 1 again.
        If (data(INDEX_PAR_10) <> 1) Then
            Exit Sub                            'process not running
        End If

        TBmin.Text = CStr(data(INDEX_PAR_MIN))          'write MIN value to textbox
        TBmax.Text = CStr(data(INDEX_PAR_MAX))          'write MAX value to textbox
    End Sub


End Class
