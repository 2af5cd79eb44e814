''' <summary>
''' A child window of the main MDI form that shows two meter widgets. FunBlnXM101_Meter reads two
''' values from the Trab.mdb database and moves the widget needles to them: EAI3 goes to the Iac
''' widget and EAI2 to the Vac widget, both taken from the equipment's "_Modbus" table. The start
''' button switches between on and off. Each switch changes its caption, the status-bar text,
''' whether the form can be closed, and one bit in the shared gintOnLineStatus flag.
''' </summary>
Public Class frmXM101_MonitPot
    Inherits System.Windows.Forms.Form

    Private Sub frmXM101_MonitPot_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Assigning MdiParent in the constructor makes the form a child of frmMain's default
        ' instance. Showing frmMain keeps its container visible.
        Me.MdiParent = frmMain
        frmMain.Show()
    End Sub

    Private Sub cmdSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Public Function FunBlnXM101_Meter() As Boolean
        Dim intIdEquip As Integer = 0
        Dim strNomeEquip As String = ""


        ' The result starts as True, and only an exception inside the Try block turns it False. A
        ' read that returns -1 still counts as success.
        FunBlnXM101_Meter = True

        Try
            Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)

            ' Device 0 of the widget must be a Meter that has a needle at index 0. Any other type
            ' makes CType throw, and the Catch turns that into False.
            Dim meter As GraphicsServer.GSNet.Widgets.Meter = CType(Me.VbWidgetIac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
            Dim needle1 As GraphicsServer.GSNet.Widgets.NeedleBase = CType(meter.NeedleList.Item(0), GraphicsServer.GSNet.Widgets.NeedleBase)
            Dim meter1 As GraphicsServer.GSNet.Widgets.Meter
            Dim needle2 As GraphicsServer.GSNet.Widgets.NeedleBase

            Dim strSQL As String
            Dim ValorBD As Single

            ' Doubling "]" escapes the equipment name inside the bracketed identifier, so a name
            ' like "A]B" becomes [A]]B_Modbus].
            strSQL = "SELECT * FROM [" & Replace(strNomeEquip, "]", "]]") & "_Modbus] " & "WHERE Mnemonico = 'EAI3' ;"

            ' le valor do BD

            ValorBD = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            ' A return value of -1 is shown as 0 on the needle.
            If ValorBD = -1 Then
                ValorBD = 0
            End If

            needle1.Value = ValorBD

            meter1 = CType(Me.VbWidgetVac.Widget.DeviceList.GetDevice(0), GraphicsServer.GSNet.Widgets.Meter)
            needle2 = CType(meter1.NeedleList.Item(0), GraphicsServer.GSNet.Widgets.NeedleBase)

            strSQL = "SELECT * FROM [" & Replace(strNomeEquip, "]", "]]") & "_Modbus] " & "WHERE Mnemonico = 'EAI2' ;"

            ' le valor do BD

            ValorBD = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")

            If ValorBD = -1 Then
                ValorBD = 0
            End If

            needle2.Value = ValorBD


            ' Refreshing repaints the form so the new needle positions are drawn.
            Me.Refresh()

        Catch ex As Exception
            FunBlnXM101_Meter = False
        End Try
    End Function

    Private Sub cmdLiga_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLiga.Click
        Dim intIdEquip As Integer
        Dim strNomeEquip As String

        intIdEquip = 0
        strNomeEquip = ""

        Call Sub_GetIDandNomeEqui(intIdEquip, strNomeEquip)
        ' The caption decides which way the button switches. It is compared with text 152 offset
        ' by gintLanguage, so the check works in whichever language is selected.
        If (cmdLiga.Text = GetStrings(152 + gintLanguage)) Then
            cmdLiga.Text = GetStrings(127 + gintLanguage)
            frmMain.stBarLblOnOff.Text = (GetStrings(159 + gintLanguage))
            ' Closing is blocked while the meter bit is set.
            cmdClose.Enabled = False
            ' Or sets only the meter bit. The And Not below clears only that bit and leaves the
            ' other bits unchanged.
            gintOnLineStatus = (gintOnLineStatus Or gcstOLXM101_Meter)
        Else
            cmdLiga.Text = GetStrings(152 + gintLanguage)
            frmMain.stBarLblOnOff.Text = (GetStrings(158 + gintLanguage))
            cmdClose.Enabled = True
            gintOnLineStatus = (gintOnLineStatus And Not gcstOLXM101_Meter)
        End If
    End Sub

    Private Sub VbWidgetIac_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VbWidgetIac.Load

    End Sub

    Public Sub Sub_AjustaEscalaMeter()
    End Sub

    Private Sub cmdConfigEscala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfigEscala.Click
        frmXM101_AjustEscalaMeter.Show()
    End Sub
End Class
