' Runs a form that hosts a widget window of graphical devices and a pop-up menu for them. The
' constructor attaches the form to frmMain as an MDI child, then builds the controls and the
' translated menu captions. Mouse clicks show the pop-up, and its Movable and resize check marks
' follow the first device in the list. The properties item breaks the device name and the form
' name into parts joined by underscores, fills the shared gstrucSelectedControl, and opens
' frmScreenMenu modally. Dragging moves the widget window, and closing the form saves its
' placement.
Imports System.Windows.Forms.DataGridViewColumn
Imports GraphicsServer.GSNet.Widgets
Imports Nevron.Chart.WinForm



Imports System.Runtime.InteropServices

Partial Public Class frmScreen

    Inherits System.Windows.Forms.Form

    Public fintIndex As Integer = 0

    Private Sub VbWidgetWin1_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs)

    End Sub

 
    ''' <summary>
    ''' A right-click shows the pop-up at the cursor position, given in the widget window's own
    ''' coordinates. Any other button only makes the menu items visible again.
    ''' </summary>
    Private Sub VbWidgetWin1_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VbWidgetWin1.Click
        Dim strucDeviceAllocated As Object
        Dim p As Point

        strucDeviceAllocated = sender.Widget.GetSelectedObject

        If e.Button = MouseButtons.Right Then

            Sub_HabilitaDesabilitaMenuPopUp(True)

            VbWidgetWin1.ContextMenuStrip = MnuScreen_Animation

            VbWidgetWin1.ContextMenuStrip.Visible = True 'habilita pop-up menus

            VbWidgetWin1.ContextMenuStrip.Visible = True 'habilita pop-up menus

            p.X = e.X
            p.Y = e.Y

            VbWidgetWin1.ContextMenuStrip.Show(VbWidgetWin1, p)
        Else

            Sub_HabilitaDesabilitaMenuPopUp(True)

        End If

        ' The check marks come from item 0 of DeviceList. This replaces the selected object read
        ' at the top of the handler, so the list must not be empty.
        strucDeviceAllocated = VbWidgetWin1.Widget.DeviceList.Item(0)

        If strucDeviceAllocated.IsMovable Then

            Me.MnuMovable.Checked = True

        Else

            Me.MnuMovable.Checked = False

        End If

        If strucDeviceAllocated.IsResizable Then

            Me.MnuAjusteObjeto.Checked = True

        Else

            Me.MnuAjusteObjeto.Checked = False

        End If
    End Sub

    ''' <summary>
    ''' Sets the Visible flag of every pop-up item to pblnControl. All calls shown pass True.
    ''' </summary>
    Private Sub Sub_HabilitaDesabilitaMenuPopUp(ByVal pblnControl As Boolean)
        'Desabilita pop-up menu

        Dim intIndex As Integer
     
        For intIndex = 0 To Me.MnuScreen_Animation.Items.Count - 1
            Me.MnuScreen_Animation.Items.Item(intIndex).Visible = pblnControl
        Next

    End Sub

    Private Sub VbWidgetWin1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim strucDeviceAllocated As Object
     

        Dim intIDEquip As Integer = 0
        Dim strIDNomeEquip As String = ""
        Call Sub_GetIDandNomeEqui(intIDEquip, strIDNomeEquip)

        strucDeviceAllocated = sender.Widget.GetSelectedObject

        If IsNothing(strucDeviceAllocated) Then Exit Sub

        ' A meter's needle gets the OUT value from this equipment's Modbus table in Trab.mdb. A
        ' result of -1 is shown as 0. Removing "]" from the name keeps it from ending the
        ' bracketed table name early.
        If strucDeviceAllocated.GetDeviceType = DeviceType.Meter Then
            Dim meter As Meter = strucDeviceAllocated
            Dim needle As NeedleBase = meter.NeedleList.Item(0) 'get our needle
            Dim strSQL As String 'MODBUS

            strSQL = "SELECT * FROM [" & Replace(strIDNomeEquip, "]", "") & "_Modbus] WHERE Mnemonico = 'OUT' ;"

            Dim sngVALOR As Single
            sngVALOR = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strSQL, "Mnemonico")
            If sngVALOR = -1 Then sngVALOR = 0

            needle.Value = sngVALOR

        ElseIf strucDeviceAllocated.GetDeviceType = DeviceType.Gauge Then
            Dim gauge As Gauge = strucDeviceAllocated
        ElseIf strucDeviceAllocated.GetDeviceType = DeviceType.Slider Then
            Dim slide As Slider = strucDeviceAllocated

        ElseIf strucDeviceAllocated.GetDeviceType = DeviceType.StopLight Then
            Dim stopl As StopLight = strucDeviceAllocated

        End If

    End Sub

    Private Sub VbWidgetWin1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    Private Sub frmScreen_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        Dim AB As VBWidgetWin = CType(e.Data.GetData(VbWidgetWin1.GetType()), VBWidgetWin)

        Dim p As New Point(e.X, e.Y)

        ' Convert mouse coordinate to client coordinate of this form.
        p = Me.PointToClient(p)

        ' Subtracting DragPoint shifts the drop position back by that amount. For example, a drop
        ' at client (200,150) with DragPoint (20,10) places the window at (180,140).
        p.Offset(-DragPoint.X, -DragPoint.Y)

        AB.Location = p
        Me.Text = "You drop the red portal."

    End Sub

    Private Sub frmScreen_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter

        ' Only data of the widget window's type gets the Move effect. For anything else the effect
        ' stays None, so the form gets no DragDrop for it.
        If e.Data.GetDataPresent(VbWidgetWin1.GetType()) Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because the later calls work on its controls and menu
    ''' items.
    ''' </summary>
    Public Sub New()

        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmMain
        frmMain.Show()

        Sub_ShowControls()

        sub_UpdateLanguage_frmScreen()

    End Sub
    ''' <summary>
    ''' Each caption is read at gintLanguage plus a fixed offset, 625 to 628. If a lookup throws,
    ''' that caption and any not yet set keep their designer text.
    ''' </summary>
    Public Sub sub_UpdateLanguage_frmScreen()

        Try
            MnuObjectPropriety.Text = GetStrings(gintLanguage + 625)
            MnuDeletar.Text = GetStrings(gintLanguage + 626)
            MnuMovable.Text = GetStrings(gintLanguage + 627)
            MnuAjusteObjeto.Text = GetStrings(gintLanguage + 628)
        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmScreen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Sub_UpdateLocation() 'salva info de placement do devicecontainer


    End Sub

    Private Sub frmScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub VbWidgetWin1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Both branches make all items visible. Assigning the strip to the form means the framework
    ''' shows it on later right-clicks on the form itself.
    ''' </summary>
    Private Sub frmScreen_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        If e.Button = MouseButtons.Right Then

            Sub_HabilitaDesabilitaMenuPopUp(True)
        Else

            Sub_HabilitaDesabilitaMenuPopUp(True)

        End If

        Me.ContextMenuStrip = MnuScreen_Animation
    End Sub

    Private Sub MnuObjectPropriety_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuObjectPropriety.Click
        Dim strucDeviceAllocated As Object

        Dim TheSplit() As String
        ' An exception while reading the selection counts as no selection, so no dialog opens.
        Try
            strucDeviceAllocated = VbWidgetWin1.Widget.GetSelectedObject 'abre apropriety do device selecionado
        Catch ex As Exception
            strucDeviceAllocated = Nothing
        End Try

        TheSplit = Me.Name.Split("_")


        Dim meter As Meter
        Dim therm As Thermometer
        Dim gauge As Gauge
        Dim slide As StopLight
        Dim stopl As Slider
        If Not IsNothing(strucDeviceAllocated) Then

            ' Type codes are 1 for a digital meter, 2 for an analog meter, 3 for a thermometer, 4
            ' for a gauge and 5 for a stoplight. A meter is digital when the second underscore
            ' part of its name starts with "S".
            If strucDeviceAllocated.GetDeviceType = DeviceType.Meter Then
                meter = strucDeviceAllocated

                Dim TheSplit2() As String
                TheSplit2 = meter.DeviceName.Split("_")
                If TheSplit2(1).StartsWith("S") Then
                    gstrucSelectedControl.sintTipoControl = 1 'se for dig

                Else
                    gstrucSelectedControl.sintTipoControl = 2 'se for analog

                End If

                ' The instance is the last underscore part of the device name. For "Cont_S_3" this
                ' gives digital type 1 and instance 3. CInt throws if that part isn't numeric, and
                ' TheSplit2(1) needs at least one underscore in the name.
                gstrucSelectedControl.sintInstancia = CInt(TheSplit2(TheSplit2.GetUpperBound(0))) 'o .name é nomecontainer + instancia

                ' The screen number is the last underscore part of the form's Name, so
                ' "frmScreen_2" gives Tela 2.
                gstrucSelectedControl.Tela = CInt(TheSplit(TheSplit.GetUpperBound(0)))


            ElseIf strucDeviceAllocated.GetDeviceType = DeviceType.Thermometer Then
                therm = strucDeviceAllocated
                Dim TheSplit2() As String
                TheSplit2 = therm.DeviceName.Split("_")

                gstrucSelectedControl.sintInstancia = CInt(TheSplit2(TheSplit2.GetUpperBound(0))) 'o .name é nomecontainer + instancia
                gstrucSelectedControl.sintTipoControl = 3 'se for termometro

                gstrucSelectedControl.Tela = CInt(TheSplit(TheSplit.GetUpperBound(0)))
            ElseIf strucDeviceAllocated.GetDeviceType = DeviceType.Gauge Then
                gauge = strucDeviceAllocated
                Dim TheSplit2() As String
                TheSplit2 = gauge.DeviceName.Split("_")

                gstrucSelectedControl.sintInstancia = CInt(TheSplit2(TheSplit2.GetUpperBound(0))) 'o .name é nomecontainer + instancia
                gstrucSelectedControl.sintTipoControl = 4

                gstrucSelectedControl.Tela = CInt(TheSplit(TheSplit.GetUpperBound(0)))
            ElseIf strucDeviceAllocated.GetDeviceType = DeviceType.StopLight Then
                slide = strucDeviceAllocated
                Dim TheSplit2() As String
                TheSplit2 = slide.DeviceName.Split("_")

                gstrucSelectedControl.sintInstancia = CInt(TheSplit2(TheSplit2.GetUpperBound(0))) 'o .name é nomecontainer + instancia
                gstrucSelectedControl.sintTipoControl = 5 'se for botao

                gstrucSelectedControl.Tela = CInt(TheSplit(TheSplit.GetUpperBound(0)))
            ElseIf strucDeviceAllocated.GetDeviceType = DeviceType.Slider Then
                stopl = strucDeviceAllocated
            End If

            ' The dialog opens for any selected device, including a slider, for which no fields of
            ' gstrucSelectedControl are set here.
            frmScreenMenu.ShowDialog()

        End If

    End Sub

End Class
