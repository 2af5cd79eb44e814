' Manages the working Access database behind the current configuration: it stamps download dates
' into the first row of table Equipamento and builds the fixed-width name and time fields. It also
' resets the session by replacing Trab.mdb with a fresh copy of Branco.mdb. Every database routine
' works through the shared gdbTrab handle, which Sub_VerificarSeConfigAberta closes and reopens,
' so the others need it open when they run.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Microsoft.VisualBasic.Compatibility
Imports System.Management
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.Runtime.InteropServices
Imports VB = Microsoft.VisualBasic

Partial Module Mod_Comm

#Region "Data e Outras Atividades"
    ''' <summary>
    ''' Returns the current configuration name padded or cut to exactly 32 characters, and the
    ''' current time as six one-character fields. Along the way it writes that time to DataDwl, sets
    ''' DataInicial only if it is still null, and shows the time on frmSelecEquip when that form is
    ''' open.
    ''' </summary>
    Public Sub Sub_GetConfigurationNameAndDataTime(ByRef pstrConfigName As String, ByRef pstrDateTime As String)
        'calcula dateTime
        Dim lngI As Short
        Dim lngAnoAux, LngMesAux, lngDiaAux, LngHoraAux, LngMinAux, LngSegAux As Integer
        Dim datGravar As Date
        Dim strNomeArq As String
        Dim blnResulGrav As Boolean

        strNomeArq = Left(gstrArquivoConfigAtual, 32)
        ' Pads with Chr(0) up to 32 characters, so a name such as "ABC" gets 29 nulls appended.
        If Len(gstrArquivoConfigAtual) < 32 Then
            For lngI = (Len(gstrArquivoConfigAtual) + 1) To 32
                strNomeArq = strNomeArq & Chr(0)
            Next
        End If
        pstrConfigName = strNomeArq

        lngAnoAux = 0
        LngMesAux = 0
        lngDiaAux = 0
        LngHoraAux = 0
        LngMinAux = 0
        LngSegAux = 0

        datGravar = Now
        Format(datGravar, "dd/mm/yy hh:mm:ss")
        blnResulGrav = MCO_FunBlnGravarDataDwl(datGravar)

        Dim data As DAO.Recordset
        data = gdbTrab.OpenRecordset("Equipamento", 2)
        If Not data.EOF Then
            'grava inicial
            If IsDBNull(data.Fields("DataInicial").Value) Then
                data.Edit()
                data.Fields("DataInicial").Value = datGravar
                data.Update()
                Dim frm As Windows.Forms.Form
                For Each frm In My.Application.OpenForms
                    Select Case frm.Name
                        Case "frmSelecEquip"
                            frmSelecEquip.lblDataDwlD.Text = datGravar
                    End Select
                Next

            End If


        End If
        data.Close()

        ' This label update runs whether or not DataInicial was empty.
        Dim frm1 As Windows.Forms.Form
        For Each frm1 In My.Application.OpenForms
            Select Case frm1.Name
                Case "frmSelecEquip"
                    frmSelecEquip.lblDataDwlD.Text = datGravar
            End Select
        Next


        LngMesAux = Month(datGravar)
        lngDiaAux = DateAndTime.Day(datGravar)
        LngHoraAux = Hour(datGravar)
        LngMinAux = Minute(datGravar)
        LngSegAux = Second(datGravar)
        lngAnoAux = Year(datGravar)


        ' The year is offset by gcstReconnectWaitTime when it is at least that value, otherwise by
        ' 1900, so that it fits in one character.
        If (lngAnoAux >= gcstReconnectWaitTime) Then
            lngAnoAux = lngAnoAux - gcstReconnectWaitTime
        Else
            lngAnoAux = lngAnoAux - 1900
        End If

        ' Each part becomes one character holding its numeric value; for 7 March at 14:05:09 the
        ' last five characters are Chr(3), Chr(7), Chr(14), Chr(5) and Chr(9).
        pstrDateTime = (Chr(lngAnoAux) & Chr(LngMesAux) & Chr(lngDiaAux) & Chr(LngHoraAux) & Chr(LngMinAux) & Chr(LngSegAux))


    End Sub
    ''' <summary>
    ''' Reads DataFinal from the first Equipamento row into the ByRef argument and returns False,
    ''' leaving the argument untouched, when the table has no rows.
    ''' </summary>
    Public Function MCO_FunBlnPegarDataFinal(ByRef pdatDataFinal As Date) As Boolean
        Dim TblConfig As DAO.Recordset

        TblConfig = gdbTrab.OpenRecordset("Equipamento", 2)
        If Not TblConfig.EOF Then
            pdatDataFinal = TblConfig.Fields("DataFinal").Value
            MCO_FunBlnPegarDataFinal = True
        Else
            MCO_FunBlnPegarDataFinal = False
        End If
        TblConfig.Close()

    End Function

    ''' <summary>
    ''' Stores the date in DataDwl of the first Equipamento row and returns True. With an empty
    ''' table nothing is written and it returns False.
    ''' </summary>
    Public Function MCO_FunBlnGravarDataDwl(ByVal pdatDataFinal As Date) As Boolean
        Dim TblConfig As DAO.Recordset

        TblConfig = gdbTrab.OpenRecordset("Equipamento", 2)
        If Not TblConfig.EOF Then
            TblConfig.Edit()
            TblConfig.Fields("DataDwl").Value = pdatDataFinal
            TblConfig.Update()
            MCO_FunBlnGravarDataDwl = True
        Else
            MCO_FunBlnGravarDataDwl = False
        End If
        TblConfig.Close()

    End Function

#End Region
#Region "Conf/Open/New/Close"
    ''' <summary>
    ''' Offers to save pending changes, closes all child windows and rebuilds Trab.mdb from the
    ''' blank template. It then resets the menus and status bar to the no-configuration state.
    ''' Cancel sets pblnCancel and leaves before anything is closed.
    ''' </summary>
    Public Sub Sub_VerificarSeConfigAberta(ByRef pblnCancel As Boolean)
        Dim ii As Integer
        Dim lngResposta1 As Integer
        Dim strBacoDadoTemp As String
        Dim strBancoDadosBranco, strNomeBancoDados As String
        Dim form, formChil As Windows.Forms.Form
        Dim intResp As Integer


        ' And binds tighter than Or: the prompt appears when the file is open and unsaved, or
        ' open, saved and modified.
        If gobjFileStatus.FileOpened And Not gobjFileStatus.FileSaved Or (gobjFileStatus.FileOpened And gobjFileStatus.FileSaved And gobjFileStatus.Modified) Then
            lngResposta1 = MsgBox(GetStrings(180 + gintLanguage), MsgBoxStyle.Question + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, GetStrings(195 + gintLanguage))
            Select Case lngResposta1
                Case MsgBoxResult.Yes
                    frmMain.cmdFileSave()
                Case MsgBoxResult.Cancel
                    pblnCancel = True
                    Exit Sub
            End Select

        End If

        'fecha os forms

        frmMain.Enabled = True ' Mono's ShowDialog (Tools › Online) disabled every open form, and Mono's Close ignores a disabled form
        For Each form In frmMain.MdiChildren

            form.Enabled = True
            form.Close()

        Next form

        'acerta o nome do banco de dados,se preciso
        strBacoDadoTemp = String.Empty
        strBancoDadosBranco = String.Empty
        strNomeBancoDados = String.Empty

        ' Dir returns the file name only if Trab.mdb exists, so Kill runs only on an existing
        ' file.
        strBacoDadoTemp = Dir(gstrAppPathDB & "Trab.mdb")
        ' The open database keeps Trab.mdb in use, so it is closed before the file is deleted and
        ' recreated.
        gdbTrab.Close()

        If StrComp(strBacoDadoTemp, "Trab.mdb", CompareMethod.Text) = 0 Then
            Kill(gstrAppPathDB & "Trab.mdb")

        End If

        strBancoDadosBranco = gstrAppPathDB & "Branco.mdb"
        strNomeBancoDados = gstrAppPathDB & "Trab.mdb"

        'copia/compacta o banco branco
        DAODBEngine_definst.CompactDatabase(strBancoDadosBranco, strNomeBancoDados)

        'abre o banco compactado
        gdbTrab = DAODBEngine_definst.OpenDatabase(strNomeBancoDados)


        'prepara os menus
        frmMain.Sub_EnableMenusStart(False)
        ' After the menus and change marker are reset, the flag and captions below show that no
        ' configuration is open.
        frmMain.Sub_IndicarMudanca(False)

        gobjFileStatus.FileOpened = False
        frmMain.Text = "SellaTra"
        frmMain.stBarTitle.Text = vbNullString
        frmMain.stBarLblEquip.Text = vbNullString
        frmMain.stBarLblOnOff.Text = vbNullString

    End Sub

#End Region


End Module
