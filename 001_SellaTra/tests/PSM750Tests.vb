Imports SellaTra.My
Imports SellaTra.Tests.ModelRun

<Collection("Program")>
Public Class PSM750Tests
    Private ReadOnly P As ProgramFixture

    Public Sub New(ByVal p As ProgramFixture)
        Me.P = p
    End Sub

    Private Shared Sub Type(ByVal t As TextBox, ByVal s As String)
        t.Focus()
        t.Text = s
    End Sub

    ''' <summary>An option typed on frmPSM750 goes to PSM750A_Config; Download sends it; the local setpoint is written to the instrument.</summary>
    <Fact>
    Public Sub OptionsDownloadAndSetpoint()
        Said.Clear()
        Using New Instrument(4)
            NewFile(4)
            Dim f = MyProject.Forms.frmPSM750
            Ui.Pump(200)
            Type(f.txtRotMin, "150")
            Assert.Equal(150.0, Cfg("PSM750A_Config", "ROTMIN"))
            Online(download:=True)
            Assert.Equal(150, Regs(7)(0))
            f = MyProject.Forms.frmPSM750
            f.optManualSP.Checked = True
            Type(f.txtAterarParaSPLocal, "321")
            Click(f.cmdAlterarSp)
            RunQueue()
            Assert.Equal(321, Regs(2)(0))
            CloseFile()
        End Using
    End Sub
End Class
