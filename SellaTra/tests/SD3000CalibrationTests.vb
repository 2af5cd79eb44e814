Imports SellaTra.My

''' <summary>SD3000 calibration jobs (frmSD3000_Calibracao, Tools › Calibration online) after a registered calibration user's login.</summary>
<Collection("Program")>
Public Class SD3000CalibrationTests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    ''' <summary>New file of the model (19: SD3000/V1, 34: SD3000/V2), online (Download) to the instrument, Tools › Calibration, login; job runs on the screen; then closed, offline, File › Close.</summary>
    Private Shared Sub Calibrate(ByVal model As Integer, ByVal job As Action(Of frmSD3000_Calibracao))
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext()) ' as SD3000Tests.OnUiThread
        ModelJobs.Calibration(Of frmSD3000_Calibracao)(model, If(model = 19, "SD3000/V1", "SD3000/V2"), Sub(c)
                                                                                                          ModelJobs.Login(c, "cal1")
                                                                                                          Assert.True(c.gbCalibracao.Visible)
                                                                                                          job(c)
                                                                                                      End Sub)
    End Sub

    ''' <summary>Types v into the box and clicks the button (on its tab); runs the queue.</summary>
    Private Shared Sub Send(ByVal box As NumericUpDown, ByVal v As Decimal, ByVal b As Button)
        box.Value = v
        ModelJobs.Click(b)
        ModelJobs.RunQueue()
    End Sub

    ''' <summary>Sends each value from its box and button of the Controle tab; asserts the instrument's registers and the boxes the poll refreshes from them.</summary>
    Private Shared Sub Controle(ByVal regs() As Integer, ByVal vals() As Integer, ByVal box() As NumericUpDown, ByVal b() As Button, ByVal shown() As TextBox)
        For i = 0 To vals.Length - 1
            Send(box(i), vals(i), b(i))
        Next
        Assert.Equal(vals, regs.Select(Function(a) ModelJobs.Regs(a)(0)))
        Assert.True(ModelJobs.Run(Function() shown.Select(Function(t) t.Text).SequenceEqual(vals.Select(Function(v) CStr(v)))))
    End Sub

    ''' <summary>The float an '@' calibration step stored in the instrument's two registers at a (high word first).</summary>
    Private Shared Function Flt(ByVal a As Integer) As Single
        Dim r = ModelJobs.Regs(a, 2)
        Return BitConverter.ToSingle(BitConverter.GetBytes(r(0) << 16 Or r(1)), 0)
    End Function

    <Fact>
    Public Sub XSSpanAndRSZeroAndSpanSendTheirValuesAndShowTheReply()
        Calibrate(19, Sub(c)
                          Send(c.nUDSpanEscalaXS, 40, c.cmdSpanEscalaXS)
                          Send(c.nUDZeroEscalaRS, 12.5D, c.cmdZeroEscalaRS)
                          Send(c.nUDSpanEscalaRS, -3.25D, c.cmdSpanEscalaRS)
                          Assert.Equal({40.0F, 12.5F, -3.25F}, {Flt(&HCA04), Flt(&HCA06), Flt(&HCA08)}) ' '@' codes 2, 3 and 4
                          Assert.Equal({40.0F, 12.5F, -3.25F}, {CSng(c.txtSpanEscalaXS.Text), CSng(c.txtZeroEscalaRS.Text), CSng(c.txtSpanEscalaRS.Text)})
                      End Sub)
    End Sub

    <Fact>
    Public Sub DAChannels1And2And4WriteTheirRegisters()
        Calibrate(34, Sub(c)
                          Controle({30, 31, 33}, {100, 200, 300}, {c.nDUCanal1DA1, c.nDU_DA2, c.nDUCanal4DA1}, {c.cmdEnviarCanal1DA1, c.cmdEnviarDA2, c.cmdEnviarCanal4DA1}, {c.txtCanal1DA1, c.txt_DA2, c.txtCanal4DA1})
                      End Sub)
    End Sub

    <Fact>
    Public Sub FilterAndErrorDefaultsWriteTheirRegistersAndDefaultAsksFirst()
        Calibrate(19, Sub(c)
                          Controle({34, 35}, {7, 9}, {c.nDUFiltroDefa, c.nDUErroDefa}, {c.cmdEnviarFiltDef, c.cmdEnviarErrDef}, {c.txtFiltroDefa, c.txtErroDefa})
                          Dim err = c.txtDefaultSent.BackColor
                          c.tabCalibracao.SelectedTab = c.tabGeral
                          For Each r In {DialogResult.No, DialogResult.Yes} ' asked first: No sends nothing
                              ModelJobs.Dlg(Sub() c.cmdDefault.PerformClick(), r)
                              ModelJobs.RunQueue()
                              Assert.Equal(r = DialogResult.No, c.txtDefaultSent.BackColor = err)
                          Next
                      End Sub)
    End Sub
End Class
