' Builds the alarm-control arrays when the form is constructed, and writes the retransmission
' output settings of one or two channels to configuration storage. The constructor puts the
' designer controls into slot 1 of the arrays. It then makes the main form the MDI parent and runs
' initialization and a control refresh. FunblnSaveDBCtrlRetrans reads each channel-1 control,
' encodes its value and writes it under a named key through MDBFunInt_UpdateConfigXM112. The
' channel-2 keys are written only when the equipment ID is 25. A write that returns zero or less
' does not stop the later writes; it only makes the function return False at the end.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Text
Imports Nevron.Chart.WinForm
Imports System.Windows.Forms
Imports SellaTra.frmMainXM211
Imports SellaTra.TagComDevices
Partial Public Class frmXM112_Config
    Inherits System.Windows.Forms.Form

#Region " Código gerado pelo Windows Form Designer "

#End Region

    ''' <summary>
    ''' Arrays declared with upper bound 2 hold indices 0 to 2. The constructor fills only index 1,
    ''' so indices 0 and 2 are Nothing after construction.
    ''' </summary>
    Protected Friend fcmbCondAlarme(2) As System.Windows.Forms.ComboBox
    Private fUpDowHisterese(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowTEspera(2) As System.Windows.Forms.NumericUpDown
    Private fUpDowSetPoint(2) As System.Windows.Forms.NumericUpDown
    Public fintCanal As Integer = 1
    Private fintPDecimal As Integer = -1
    Private sObjBussinesXM112 As cls_Business_XM112 = New cls_Business_XM112()
    Private fblnCameFromAjustaMaxMinLin As Boolean = False

    Private fdgvAuxLin(20) As LinAux

    Private Sub frmXM112_Config_Load(sender As Object, e As System.EventArgs)


    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The main form is made the MDI parent and shown, so this form opens inside it.
        Me.MdiParent = frmMain
        frmMain.Show()

        ' Add any initialization after the InitializeComponent() call.
        Me.fcmbCondAlarme(1) = Me.cmbAlarme1
        Me.fUpDowHisterese(1) = Me.nUpDowHisterese1
        Me.fUpDowTEspera(1) = Me.nUpDowA1TEspera1
        Me.fUpDowSetPoint(1) = Me.nUpDowSetPoint1


        ' Runs only after InitializeComponent and the slot-1 mapping, so the controls and the
        ' array entries already exist when it is called.
        Me.Sub_InicializaXM112()

       
        Me.FunBlnUpdateControlsXM112()

    End Sub

    ''' <summary>
    ''' pintPDecimal is the number of decimal places used to round every numeric value before it is
    ''' stored. The result is True only if every write reports more than zero and no exception
    ''' occurs.
    ''' </summary>
    Public Function FunblnSaveDBCtrlRetrans(pintPDecimal As Integer) As Boolean

        Dim strNomeEqui As String = ""
        Dim intIDEqui As Integer = 0
        ' intIDEqui is read later to decide whether channel 2 is saved. If it keeps its start
        ' value of 0, the channel-2 block is skipped.
        Sub_GetIDandNomeEqui(intIDEqui, strNomeEqui)

        FunblnSaveDBCtrlRetrans = True
        Dim sngValorDBASCII As Single = 0.0!
        Dim pblnerro As Boolean = False

        Try
            
            ' Packs the two combo selections into one code: range index times 2 plus reference
            ' index. For example, range 1 with reference 0 gives 2. Any other pair, such as an
            ' index of -1 when nothing is selected, matches no branch, and the initial 0 is
            ' written.
            If (Me.cmbTRFaixa1.SelectedIndex = 0 And Me.cmbTRReferencia1.SelectedIndex = 0) Then
                sngValorDBASCII = 0
            ElseIf (Me.cmbTRFaixa1.SelectedIndex = 0 And Me.cmbTRReferencia1.SelectedIndex = 1) Then
                sngValorDBASCII = 1
            ElseIf (Me.cmbTRFaixa1.SelectedIndex = 1 And Me.cmbTRReferencia1.SelectedIndex = 0) Then
                sngValorDBASCII = 2
            ElseIf (Me.cmbTRFaixa1.SelectedIndex = 1 And Me.cmbTRReferencia1.SelectedIndex = 1) Then
                sngValorDBASCII = 3
            End If
            ' A result of zero or less only sets the error flag. The remaining keys are still
            ' written, so a partial save is possible.
            If MDBFunInt_UpdateConfigXM112("RTTYP1", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            ' Math.Round on a Decimal throws if pintPDecimal is below 0 or above 28. The Catch
            ' then makes the function return False before any further write.
            sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnLHigh1.Value, pintPDecimal))

            ' Negative values are stored as 16-bit two's complement: -5 becomes 65536 - 5 = 65531.
            ' A rounded fraction keeps its fraction, so -1.5 becomes 65534.5. Values of 0 and
            ' above are stored unchanged.
            If sngValorDBASCII < 0 Then
                sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
            End If

            If MDBFunInt_UpdateConfigXM112("RTMAX1", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnLLow1.Value, pintPDecimal))

            If sngValorDBASCII < 0 Then
                sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
            End If

            If MDBFunInt_UpdateConfigXM112("RTMIN1", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnVSeg1Low.Value, pintPDecimal))

            If sngValorDBASCII < 0 Then
                sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
            End If

            If MDBFunInt_UpdateConfigXM112("BUR1V_LO", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnVSeg1High.Value, pintPDecimal))

            If sngValorDBASCII < 0 Then
                sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
            End If

            If MDBFunInt_UpdateConfigXM112("BUR1V_HI", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            ' The enable checkbox is stored as 1 when checked and 0 when not.
            If Me.chkHabVS1.Checked Then
                sngValorDBASCII = 1
            Else
                sngValorDBASCII = 0
            End If

            If MDBFunInt_UpdateConfigXM112("BUR1SEL", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnZero1.Value, pintPDecimal))

            If sngValorDBASCII < 0 Then
                sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
            End If

            If MDBFunInt_UpdateConfigXM112("OUTZRADJ1", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnSpan1.Value, pintPDecimal))

            If sngValorDBASCII < 0 Then
                sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
            End If

            If MDBFunInt_UpdateConfigXM112("OUTSPADJ1", sngValorDBASCII) <= 0 Then
                pblnerro = True
            End If

            ' Reset so that, if no channel-2 combo pair matches below, RTTYP2 is written as 0
            ' rather than keeping channel 1's last value.
            sngValorDBASCII = 0

            ' Only equipment ID 25 has its second-channel keys written. For every other ID, only
            ' the channel-1 keys are saved.
            If intIDEqui = 25 Then
                ' Same packing as channel 1. If no branch matches here, 0 is written as RTTYP2, as
                ' for channel 1.
                If (Me.cmbTRFaixa2.SelectedIndex = 0 And Me.cmbTRReferencia2.SelectedIndex = 0) Then
                    sngValorDBASCII = 0
                ElseIf (Me.cmbTRFaixa2.SelectedIndex = 0 And Me.cmbTRReferencia2.SelectedIndex = 1) Then
                    sngValorDBASCII = 1
                ElseIf (Me.cmbTRFaixa2.SelectedIndex = 1 And Me.cmbTRReferencia2.SelectedIndex = 0) Then
                    sngValorDBASCII = 2
                ElseIf (Me.cmbTRFaixa2.SelectedIndex = 1 And Me.cmbTRReferencia2.SelectedIndex = 1) Then
                    sngValorDBASCII = 3
                End If
                If MDBFunInt_UpdateConfigXM112("RTTYP2", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnLHigh2.Value, pintPDecimal))

                If sngValorDBASCII < 0 Then
                    sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
                End If

                If MDBFunInt_UpdateConfigXM112("RTMAX2", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnLLow2.Value, pintPDecimal))

                If sngValorDBASCII < 0 Then
                    sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
                End If

                If MDBFunInt_UpdateConfigXM112("RTMIN2", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnVSeg2Low.Value, pintPDecimal))

                If sngValorDBASCII < 0 Then
                    sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
                End If

                If MDBFunInt_UpdateConfigXM112("BUR2V_LO", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnVSeg2High.Value, pintPDecimal))

                If sngValorDBASCII < 0 Then
                    sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
                End If

                If MDBFunInt_UpdateConfigXM112("BUR2V_HI", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                If Me.chkHabVS2.Checked Then
                    sngValorDBASCII = 1
                Else
                    sngValorDBASCII = 0
                End If

                If MDBFunInt_UpdateConfigXM112("BUR2SEL", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnZero2.Value, pintPDecimal))

                If sngValorDBASCII < 0 Then
                    sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
                End If

                If MDBFunInt_UpdateConfigXM112("OUTZRADJ2", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnSpan2.Value, pintPDecimal))

                If sngValorDBASCII < 0 Then
                    sngValorDBASCII = 65536 - (sngValorDBASCII * -1)
                End If

                If MDBFunInt_UpdateConfigXM112("OUTSPADJ2", sngValorDBASCII) <= 0 Then
                    pblnerro = True
                End If

                sngValorDBASCII = System.Convert.ToSingle(System.Math.Round(Me.nUpDwnVSeg2Low.Value, pintPDecimal))

            End If

            ' Errors are checked only after every write has run. Keys that were already written
            ' stay stored even when False is returned.
            If pblnerro = True Then
                FunblnSaveDBCtrlRetrans = False
                Exit Function
            End If


        Catch Ex As Exception
            ' An exception stops the remaining writes. Writes completed before it are not undone.
            FunblnSaveDBCtrlRetrans = False
        End Try

    End Function

End Class
