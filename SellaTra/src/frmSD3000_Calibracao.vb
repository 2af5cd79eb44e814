' Loads the current equipment's calibration settings from the Trab.mdb database into the form's
' controls. On load it disables the save, reset and default buttons and reads CTRL, DA1, DA2 and
' DA4 from the equipment's _Config table. It then calls Funbl_UpdateControls, which reads MXS,
' DA1, DA2, DA4, FILD and ERRD from the _Modbus table. A returned -1 counts as a failed read: the
' control is zeroed and an exception stops further reads, and the load handler shows it as a
' warning. Closing the form hands the calibration menu entry back to the main form and clears the
' calibration bit of the global online status.
#Region "Imports"
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports SellaTra.Mod_General
Imports SellaTra.Mod_DataBase
Imports SellaTra.Mod_Comm
#End Region

Partial Public Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form


#Region "Form Load"


    'On Form Close
    Private Sub frmSD3000_Calibracao_FormClosed(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Call frmMain.sub_AjustaMenuToolBar(frmMain.MnuCalibracao, Nothing, True, Nothing, Nothing, Nothing, Nothing, Nothing)

        ' Clears only the calibration bits of the shared flag word and keeps the others; for
        ' example, a status of 6 and a flag of 2 give 4.
        gintOnLineStatus = gintOnLineStatus And Not gcstOLCalibration

    End Sub

    'On Form Load
    Private Sub frmSD3000_Calibracao_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim intID As Integer
        Dim strNome As String
        Dim strQuery As String
        Dim sngValue As Single

        Try

            Me.cmdSalvar.Enabled = False
            Me.cmdResetCalib.Enabled = False
            Me.cmdDefault.Enabled = False

            Me.Size = New Size(860, 640)

            ' The sent-default box starts in the error colour, and nothing in this form changes
            ' it.
            Me.txtDefaultSent.BackColor = DefColorError

            intID = 0
            strNome = ""
            ' strNome becomes the table prefix, so every query below reads [strNome_Config] or
            ' [strNome_Modbus].
            Call Sub_GetIDandNomeEqui(intID, strNome)

            strQuery = "SELECT * FROM [" & strNome & "_Config] WHERE " & _
                       "Mnemonico = 'CTRL' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            ' -1 is the failure marker from the config reader, so a value that is really stored as
            ' -1 looks the same as a failed read.
            If sngValue <> -1 Then

                ' Only bit 0 decides the option. A stored 3 gives 1 and selects disable, while a
                ' stored 2 gives 0 and selects enable.
                Select Case sngValue And 1

                    Case 0
                        Me.optCtlrXSHabilita.Checked = True

                    Case Else
                        Me.optCtrlXSDesabi.Checked = True

                End Select

            Else
                ' A missing CTRL entry only unchecks the option and does not throw, so loading
                ' goes on to the DA reads.
                Me.optCtlrXSHabilita.Checked = False
            End If

            strQuery = "SELECT * FROM [" & strNome & "_Config] WHERE " & _
                       "Mnemonico = 'DA1' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            If sngValue <> -1 Then
                ' Setting Value outside the control's Minimum to Maximum range throws, and the
                ' Catch below reports it like a failed read.
                Me.nDUDA1.Value = sngValue
            Else
                Me.nDUDA1.Value = 0
                ' Throwing here skips DA2, DA4 and the _Modbus reads, so those controls keep their
                ' designer values.
                Throw New Exception("An exception has occurred.")
            End If

            strQuery = "SELECT * FROM [" & strNome & "_Config] WHERE " & _
                       "Mnemonico = 'DA2' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            If sngValue <> -1 Then
                Me.nDUDA2.Value = sngValue
            Else
                Me.nDUDA2.Value = 0
                Throw New Exception("An exception has occurred.")
            End If

            strQuery = "SELECT * FROM [" & strNome & "_Config] WHERE " & _
                       "Mnemonico = 'DA4' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            If sngValue <> -1 Then
                Me.nDUDA4.Value = sngValue
            Else
                Me.nDUDA4.Value = 0
                Throw New Exception("An exception has occurred.")
            End If

            ' This runs only when all three _Config reads succeeded. Anything it throws is
            ' reported by the Catch below.
            Call Funbl_UpdateControls()

        Catch ex As Exception
            ' Every failure in the load path ends here with one generic warning, and the form
            ' stays open.
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

    End Sub

#End Region

#Region "Functions"

    ''' <summary>
    ''' Fills the _Modbus-backed controls in a fixed order and throws at the first failed read, so
    ''' earlier controls keep their new values and later ones are left unchanged. Rtn is never
    ''' assigned, so a call that completes returns False.
    ''' </summary>
    Public Function Funbl_UpdateControls() As Boolean

        Dim Rtn As Boolean
        Dim strQuery As String = ""
        Dim sngValue As Single = 0
        Dim intID As Integer = 0
        Dim strNome As String = ""

        Call Sub_GetIDandNomeEqui(intID, strNome)

        'Read METAXS
        strQuery = "SELECT * FROM [" & strNome & "_Modbus] WHERE " & _
                   "Mnemonico = 'MXS' ;"
        ' Reads from _Modbus rather than _Config, so the DA1, DA2 and DA4 entries below fill a
        ' second set of controls, separate from the load handler's.
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

        If sngValue <> -1 Then
            Me.nDUMetaXs.Value = sngValue
        Else
            Me.nDUMetaXs.Value = 0
            Throw New Exception("An exception has occurred.")
        End If


        'Read DA1
        strQuery = "SELECT * FROM [" & strNome & "_Modbus] WHERE " & _
                   "Mnemonico = 'DA1' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

        If sngValue <> -1 Then
            Me.nDUCanal1DA1.Value = sngValue
        Else
            Me.nDUCanal1DA1.Value = 0
            Throw New Exception("An exception has occurred.")
        End If


        'Read DA2
        strQuery = "SELECT * FROM [" & strNome & "_Modbus] WHERE " & _
                   "Mnemonico = 'DA2' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

        If sngValue <> -1 Then
            Me.nDU_DA2.Value = sngValue
        Else
            Me.nDU_DA2.Value = 0
            Throw New Exception("An exception has occurred.")
        End If


        'Read DA4
        strQuery = "SELECT * FROM [" & strNome & "_Modbus] WHERE " & _
                   "Mnemonico = 'DA4' ;"
        sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

        If sngValue <> -1 Then
            Me.nDUCanal4DA1.Value = sngValue
        Else
            Me.nDUCanal4DA1.Value = 0
            Throw New Exception("An exception has occurred.")
        End If

        'Read FILD
        With Me.nDUFiltroDefa


            strQuery = "SELECT * FROM [" & strNome & "_Modbus] WHERE " & _
                       "Mnemonico = 'FILD' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            If sngValue <> -1 Then
                .Value = sngValue
            Else
                .Value = 0
                Throw New Exception("An exception has occurred.")
            End If


        End With

        'Read ERRD
        With Me.nDUErroDefa
            strQuery = "SELECT * FROM [" & strNome & "_Modbus] WHERE " & _
                       "Mnemonico = 'ERRD' ;"
            sngValue = MDBFunSng_GetValueFromConfig(gstrAppPathDB & "Trab.mdb", strQuery, "Mnemonico")

            If sngValue <> -1 Then
                .Value = sngValue
            Else
                .Value = 0
                Throw New Exception("An exception has occurred.")
            End If

        End With

        ' Callers cannot use this result to tell success from failure; only the absence of an
        ' exception shows that every read worked.
        Return Rtn

    End Function

#End Region

End Class
