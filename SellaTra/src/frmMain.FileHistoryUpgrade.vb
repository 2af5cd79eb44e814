' Keeps a four-entry list of recently opened files, brings an opened DAO database up to the table
' and field layout expected for its equipment type, and marks the open configuration as modified.
' Sub_AddFileHistory moves a path and name pair to slot 0 of the shared arrays gstrFileHistoryPath
' and gstrFileHistoryName, then rebuilds the four history menu items from those arrays.
' FunBln_CorrigeArquivoAberto first runs a read-only pass that decides which checks need a change.
' It then makes one backup, applies each needed change, and calls Sub_IndicarMudanca only if a
' backup was made. Sub_IndicarMudanca keeps gobjFileStatus, the save menu, the toolbar and the
' status label in step. mnuFileSaveAs_Click either queues a save command for the online link or
' saves locally.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports DAO
Imports SellaTra.mod_general
Imports SellaTra.frmQryDefineVazao
Imports SellaTra.frmSplash
Imports SellaTra.frmProgramacao
Imports SellaTra.frmExibeArquivoConfiguracao
Imports SellaTra.frmCfgMediaVazao
Imports SellaTra.CfgMedidor
Imports SellaTra.Mod_Medicao
Imports SellaTra.frmQueryDefinepontoTempo
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "           ARQUIVO ESTÁ SENDO MODIFICADO"
    ''' <summary>
    ''' Puts the given file at the top of the four-slot recent list (indices 0 to 3), pushes the
    ''' other entries down, and then refreshes the menu items mnuHistoryFilePath0 to
    ''' mnuHistoryFilePath3 so they match the arrays.
    ''' </summary>
    Private Sub Sub_AddFileHistory(ByVal pstrFilePath As String, ByVal pstrFileName As String)

        Dim lngPosicao As Int32
        Dim Contador As Int32
        Dim blnFlagAchou As Boolean
        Dim shtPasso As Int32
        Dim strTemp As String
        Dim strBarraHistorico As String = ""
        Dim strDiaMesAno As String = ""
        Dim strHoraMinuto As String = ""


        ' Any runtime error jumps to the empty handler at the end. The sub then exits silently and
        ' keeps whatever changes it had already made to the arrays or menus.
        On Error GoTo Erro_Sub_AddFileHistory

        blnFlagAchou = False
        lngPosicao = 0
        Contador = 0
        shtPasso = 0

        'Procura no vetor de nomes e diretórios se o
        'arquivo já está na lista dos últimos acessados

        Dim pstrArquivoConfiguracao As String = ""
        Dim pstrArquivoConfiguracaoPath As String = ""

        blnFlagAchou = False
        lngPosicao = 0

        ' Compares the joined path and name with each slot, ignoring case, so "C:\Dados\" &
        ' "a.mdb" matches "c:\dados\A.MDB". Exit For leaves lngPosicao at the matching index, and
        ' the shift below relies on that value.
        For lngPosicao = 0 To 3
            If VB.UCase(pstrFilePath & pstrFileName) = VB.UCase(gstrFileHistoryPath(lngPosicao) & gstrFileHistoryName(lngPosicao)) Then
                blnFlagAchou = True
                Exit For
            End If
        Next lngPosicao

        'lngPosicao indica a posição no vetor do arquivo que está sendo selecionado
        'na lista recente de arquivos abertos

        If blnFlagAchou Then

            'A ordem no menu deve ser modificada
            strBarraHistorico = 240
            ' A match already in slot 0 needs no reordering. Otherwise the matched entry is saved,
            ' and slots lngPosicao-1 down to 0 each move one place down. For a match in slot 2 on
            ' [A,B,C,D], the result is [C,A,B,D], and slot 3 is untouched.
            If lngPosicao > 0 Then
                pstrArquivoConfiguracaoPath = gstrFileHistoryPath(lngPosicao)
                pstrArquivoConfiguracao = gstrFileHistoryName(lngPosicao)
                For Contador = lngPosicao To 1 Step -1
                    gstrFileHistoryPath(Contador) = gstrFileHistoryPath(Contador - 1)
                    gstrFileHistoryName(Contador) = gstrFileHistoryName(Contador - 1)
                Next Contador

                'na posição 0 coloca o arquivo que foi modificado
                gstrFileHistoryPath(0) = pstrArquivoConfiguracaoPath
                gstrFileHistoryName(0) = pstrArquivoConfiguracao

            End If

        Else
            ' For a file not in the list, copying slots 3 down to 1 drops the oldest entry in slot
            ' 3 and frees slot 0. [A,B,C,D] becomes [new,A,B,C].
            strBarraHistorico = 260
            For Contador = 3 To 1 Step -1
                gstrFileHistoryPath(Contador) = gstrFileHistoryPath(Contador - 1)
                gstrFileHistoryName(Contador) = gstrFileHistoryName(Contador - 1)
            Next Contador
            'na posição 0 coloca o arquivo que foi modificado
            gstrFileHistoryPath(0) = pstrFilePath
            gstrFileHistoryName(0) = pstrFileName

        End If

        'Modifica os nomes dos arquivo exibidos no History
        For shtPasso = 0 To 3
            ' All four cases fill their own menu item in the same way. Only case 0 hides the
            ' separator when its slot is empty, and every non-empty slot shows it again. The
            ' separator therefore ends up visible exactly when at least one slot has text.
            Select Case shtPasso
                Case 0
                    With Me.mnuHistoryFilePath0
                        'Adiciona um número indicando qual arquivo da lista
                        If VB.Len(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)) <= 23 Then
                            .Text = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(shtPasso), 3) & "..." & VB.Right(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso), 20)
                        End If

                        'Torna visível apenas os nomes de arquivos válidos
                        If VB.Len(.Text) > 0 Then
                            .Visible = True
                            .Text = shtPasso + 1 & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)

                            'Mostra o separador no menu que separa as opções do history
                            Me.SepHistoryFilePath3.Visible = True

                        Else
                            ' An empty slot 0 hides the separator here. A filled slot later in the
                            ' loop still turns it back on.
                            .Visible = False
                            .Text = ""
                            'Esconde o separador do Menu que separa as opções do history
                            Me.SepHistoryFilePath3.Visible = False
                            .ToolTipText = ""
                        End If
                    End With

                ' Same steps as case 0 for slot 1, except that an empty slot leaves the separator
                ' as it is.
                Case 1
                    With Me.mnuHistoryFilePath1

                        'Adiciona um número indicando qual arquivo da lista
                        If VB.Len(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)) <= 23 Then
                            .Text = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(shtPasso), 3) & "..." & VB.Right(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso), 20)
                        End If

                        'Torna visível apenas os nomes de arquivos válidos
                        If VB.Len(.Text) > 0 Then
                            .Visible = True
                            .ToolTipText = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)
                            .Text = shtPasso + 1 & ". " & .Text

                            'Mostra o separador no menu que separa as opções do history
                            Me.SepHistoryFilePath3.Visible = True

                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If
                    End With

                ' Same steps for slot 2. An empty slot does not touch the separator.
                Case 2
                    With Me.mnuHistoryFilePath2

                        'Adiciona um número indicando qual arquivo da lista
                        If VB.Len(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)) <= 23 Then
                            .Text = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(shtPasso), 3) & "..." & VB.Right(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso), 20)
                        End If

                        'Torna visível apenas os nomes de arquivos válidos
                        If VB.Len(.Text) > 0 Then
                            .Visible = True
                            .Text = shtPasso + 1 & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)

                            'Mostra o separador no menu que separa as opções do history
                            Me.SepHistoryFilePath3.Visible = True

                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If
                    End With

                ' Same steps for slot 3, the oldest entry, which the next new file will push out
                ' of the list.
                Case 3
                    With Me.mnuHistoryFilePath3


                        'Adiciona um número indicando qual arquivo da lista
                        If VB.Len(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)) <= 23 Then
                            .Text = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)
                        Else
                            .Text = VB.Left(gstrFileHistoryPath(shtPasso), 3) & "..." & VB.Right(gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso), 20)
                        End If

                        'Torna visível apenas os nomes de arquivos válidos
                        If VB.Len(.Text) > 0 Then
                            .Visible = True
                            .Text = shtPasso + 1 & ". " & .Text
                            .ToolTipText = gstrFileHistoryPath(shtPasso) & gstrFileHistoryName(shtPasso)

                            'Mostra o separador no menu que separa as opções do history
                            Me.SepHistoryFilePath3.Visible = True

                        Else
                            .Visible = False
                            .Text = ""
                            .ToolTipText = ""
                        End If
                    End With

            End Select
        Next


        ' Keeps the normal path from falling through into the error label.
        Exit Sub
Erro_Sub_AddFileHistory:

    End Sub

    ''' <summary>
    ''' Opens the database at pstrFileName and reads EqId and Nome from the current record of
    ''' Equipamento; that record comes back with EOF false when the table is not empty. Nome becomes
    ''' the prefix for per-equipment tables such as Nome &amp; "_Config". Returns True when the type
    ''' needs no checks, or after all needed changes are made. Returns False after showing message
    ''' 369 when an error occurs, Equipamento or Information is empty, or the file's version is
    ''' newer than the application's.
    ''' </summary>
    Private Function FunBln_CorrigeArquivoAberto(ByRef pstrFileName As String) As Boolean

        ' pstrFileName - nome do arquivo

        Dim dt_Buff1 As Date
        Dim dt_Buff2 As Date
        Dim dt_Horas As Double
        Dim DT_Dias As Integer

        Dim blnFlagFuiAchado As Boolean = False
        Dim intContador As Integer
        Dim pint_pos_erro As Integer
        Dim pint_grava_pos_erro As Integer
        Dim shtFileBkp As Short
        Dim dbFile As DAO.Database
        Dim dbsFile As DAO.Recordset
        Dim strNomeArquivo() As String
        Dim strFileName As String
        Dim strFileNamePath As String
        Dim intEquipType As Integer
        Dim stDetField As String
        Dim stNewVal As String = ""
        Dim stAuxTabName As String = ""
        Dim retConfig As String = ""
        Dim tCanalini As Integer = 0
        Dim tTempoVarredura As Integer = 0
        Dim RetFun As Boolean

        Dim blnFoiFeitoBackup As Boolean
        Dim flstTableFieldCheck() As flstTabFieldList
        Dim blnTableFieldCheckChangeNeeded() As Boolean
        Dim intNTabs As Integer
        Dim vBuffer As Integer
        Dim shtPosLastSlash As Short
        Dim strFullPath As String
        Dim strFileNameTitle As String
        Dim byNumSeg As Integer
        Dim pblnRetFun As Boolean
        Dim BUFF_LAST_LOG As String = ""

        Dim strArrayFullPath() As String


        FunBln_CorrigeArquivoAberto = False
        RetFun = False

        blnFoiFeitoBackup = False

        ' Every runtime error from here on lands in Sair, which shows the generic message and
        ' returns False.
        On Error GoTo Sair

        'Get dbFile
        dbFile = DAODBEngine_definst.OpenDatabase(pstrFileName)

        '------------------------------------------------------------------------------------------------------------
        'alterar para comparar só a versão primaria e secundaria apenas. As revisões não são compatíveis
        'nunca!

        intEquipType = 0
        ' Only the first record of Equipamento is read; the code assumes the table holds a single
        ' equipment description.
        dbsFile = dbFile.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)
        If dbsFile.EOF Then
            GoTo Sair
        Else
            intEquipType = dbsFile.Fields("EqId").Value 'tipo do equipamento
            stNewVal = dbsFile.Fields("Nome").Value.ToString()
            dbsFile.Close()

            'donwload e upload flags
            blnFoiFeitoBackup = False
            RetFun = False
            intNTabs = 0

            ' intNTabs is the upper bound of the check list, and ReDim x(n) gives elements 0 to n.
            ' Types 1, 5 and 6 therefore get 11 checks and types 19 and 34 get 2. For types 2 and
            ' 4, the bound of -1 gives empty arrays, so both loops below run zero times and the
            ' function returns True. Any other type closes the file and returns True at once.
            Select Case intEquipType
                Case 1, 5, 6


                    'Verifica a existencia de uma determinada tabela
                    intNTabs = 10
                    ReDim flstTableFieldCheck(intNTabs)
                    ReDim blnTableFieldCheckChangeNeeded(intNTabs)

                    ' Entry 0 checks the Information table. The same check also triggers the
                    ' version comparison below.
                    flstTableFieldCheck(0).TabName = "Information"
                    flstTableFieldCheck(0).TypeOfChange = fenmChangesTypes.chgAddNewTable

                    ' Indices 1, 2 and 7 to 10 are matched by number in the correction pass to
                    ' choose default values. Reordering these entries would change which default
                    ' each field receives.
                    flstTableFieldCheck(1).TabName = stNewVal & "_Config"
                    flstTableFieldCheck(1).FieldName = "Canal_Inicial"
                    flstTableFieldCheck(1).Type = DataTypeEnum.dbInteger
                    flstTableFieldCheck(1).SIZE = 2
                    flstTableFieldCheck(1).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(1).HasIndex = False

                    flstTableFieldCheck(2).TabName = stNewVal & "_Config"
                    flstTableFieldCheck(2).FieldName = "Tempo_Varredura"
                    flstTableFieldCheck(2).Type = DataTypeEnum.dbInteger
                    flstTableFieldCheck(2).SIZE = 2
                    flstTableFieldCheck(2).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(2).HasIndex = False

                    ' Index 3 (DataInicial) is the only entry that gets the current time once it
                    ' is added. The other Equipamento date and tag fields are only created.
                    flstTableFieldCheck(3).TabName = "Equipamento"
                    flstTableFieldCheck(3).FieldName = "DataInicial"
                    flstTableFieldCheck(3).Type = DataTypeEnum.dbDate
                    flstTableFieldCheck(3).SIZE = 2
                    flstTableFieldCheck(3).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(3).HasIndex = False

                    flstTableFieldCheck(4).TabName = "Equipamento"
                    flstTableFieldCheck(4).FieldName = "DataFinal"
                    flstTableFieldCheck(4).Type = DataTypeEnum.dbDate
                    flstTableFieldCheck(4).SIZE = 2
                    flstTableFieldCheck(4).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(4).HasIndex = False

                    flstTableFieldCheck(5).TabName = "Equipamento"
                    flstTableFieldCheck(5).FieldName = "DataDwl"
                    flstTableFieldCheck(5).Type = DataTypeEnum.dbDate
                    flstTableFieldCheck(5).SIZE = 2
                    flstTableFieldCheck(5).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(5).HasIndex = False

                    flstTableFieldCheck(6).TabName = "Equipamento"
                    flstTableFieldCheck(6).FieldName = "TagEquip"
                    flstTableFieldCheck(6).Type = DataTypeEnum.dbText
                    flstTableFieldCheck(6).SIZE = 2
                    flstTableFieldCheck(6).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(6).HasIndex = False

                    flstTableFieldCheck(7).TabName = stNewVal & "_Config"
                    flstTableFieldCheck(7).FieldName = "Tipo_Retrans_PV"
                    flstTableFieldCheck(7).Type = DataTypeEnum.dbInteger
                    flstTableFieldCheck(7).SIZE = 2
                    flstTableFieldCheck(7).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(7).HasIndex = False

                    flstTableFieldCheck(8).TabName = stNewVal & "_Config"
                    flstTableFieldCheck(8).FieldName = "Tipo_Retrans_LHigh"
                    flstTableFieldCheck(8).Type = DataTypeEnum.dbInteger
                    flstTableFieldCheck(8).SIZE = 2
                    flstTableFieldCheck(8).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(8).HasIndex = False

                    flstTableFieldCheck(9).TabName = stNewVal & "_Config"
                    flstTableFieldCheck(9).FieldName = "Tipo_Retrans_LLow"
                    flstTableFieldCheck(9).Type = DataTypeEnum.dbInteger
                    flstTableFieldCheck(9).SIZE = 2
                    flstTableFieldCheck(9).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(9).HasIndex = False

                    flstTableFieldCheck(10).TabName = stNewVal & "_Config"
                    flstTableFieldCheck(10).FieldName = "Retrans_AutoOuLocal"
                    flstTableFieldCheck(10).Type = DataTypeEnum.dbInteger
                    flstTableFieldCheck(10).SIZE = 2
                    flstTableFieldCheck(10).TypeOfChange = fenmChangesTypes.chgAddNewField
                    flstTableFieldCheck(10).HasIndex = False

                Case 2 'SD2159CBP
                    intNTabs = -1
                    ReDim flstTableFieldCheck(intNTabs)
                    ReDim blnTableFieldCheckChangeNeeded(intNTabs)

                Case 4 'Parsivel-EQ4-VL4
                    intNTabs = -1
                    ReDim flstTableFieldCheck(intNTabs)
                    ReDim blnTableFieldCheckChangeNeeded(intNTabs)

                Case 19, 34
                    intNTabs = 1

                    ReDim flstTableFieldCheck(intNTabs)
                    ReDim blnTableFieldCheckChangeNeeded(intNTabs)

                    ' Types 19 and 34 need no schema changes. Both entries only ask for stored
                    ' values in the Escrita column of the _Config and _Modbus tables to be
                    ' rewritten.
                    flstTableFieldCheck(0).TabName = stNewVal & "_Config"
                    flstTableFieldCheck(0).FieldName = "Escrita"
                    flstTableFieldCheck(0).TypeOfChange = fenmChangesTypes.chgAlterarValorDAsSD3000


                    flstTableFieldCheck(1).TabName = stNewVal & "_Modbus"
                    flstTableFieldCheck(1).FieldName = "Escrita"
                    flstTableFieldCheck(1).TypeOfChange = fenmChangesTypes.chgAlterarValorDAsSD3000


                Case Else
                    Call dbFile.Close()
                    Return True

            End Select

            '------------------------------------------------------------------------------------------------------------


            'verifica as tabelas existentes --------------------------------------------------------------------
            For vBuffer = 0 To intNTabs

                'Default is false
                blnTableFieldCheckChangeNeeded(vBuffer) = False

                ' This first pass only fills blnTableFieldCheckChangeNeeded. Nothing is written
                ' until the correction pass below.
                Select Case flstTableFieldCheck(vBuffer).TypeOfChange

                    Case fenmChangesTypes.chgAddNewTable

                        ' A table entry needs a change only when the table is missing.
                        blnTableFieldCheckChangeNeeded(vBuffer) = Not (Mod_DataBase.Mod_FunBool_TabelaExiste(dbFile, flstTableFieldCheck(vBuffer).TabName))

                        ' When Information already exists, the version stored in its first record
                        ' is checked against the running application before anything else is done.
                        If Not (blnTableFieldCheckChangeNeeded(vBuffer)) And (StrComp(flstTableFieldCheck(vBuffer).TabName, "Information", CompareMethod.Text) = 0) Then

                            dbsFile = dbFile.OpenRecordset("Information", RecordsetTypeEnum.dbOpenDynaset)

                            If dbsFile.EOF Then
                                GoTo Sair
                            Else

                                Dim Buff_vMajor As Integer = dbsFile.Fields("VersionMajor").Value
                                Dim Buff_vMinor As Integer = dbsFile.Fields("VersionMinor").Value.ToString()

                                Dim Buff_vBuild As Integer = dbsFile.Fields("VersionBuild").Value
                                Dim Buff_vRevision As Integer = dbsFile.Fields("Revision").Value

                                ' The file is rejected if its major version is higher, or the
                                ' major versions match and its minor version is higher. With the
                                ' application at 3.2, files at 4.0 or 3.5 are rejected, while 3.1
                                ' and 2.9 pass. Build and Revision are read but not compared. A
                                ' rejection also ends in Sair, so the user sees a second message
                                ' there.
                                If Buff_vMajor > My.Application.Info.Version.Major Then
                                    MsgBox(GetStrings(277 + gintLanguage) + " " + pstrFileName + _
                                        "" + GetStrings(367 + gintLanguage) + " " + _
                                        GetStrings(368 + gintLanguage), MsgBoxStyle.Critical)
                                    dbsFile.Close()
                                    dbFile.Close()
                                    GoTo Sair
                                ElseIf Buff_vMajor = My.Application.Info.Version.Major And Buff_vMinor > My.Application.Info.Version.Minor Then
                                    MsgBox(GetStrings(277 + gintLanguage) + " " + pstrFileName + _
                                        "" + GetStrings(367 + gintLanguage) + " " + _
                                        GetStrings(368 + gintLanguage), MsgBoxStyle.Critical)
                                    dbsFile.Close()
                                    dbFile.Close()
                                    GoTo Sair

                                Else

                                    dbsFile.Close()
                                End If

                            End If

                        End If

                    Case fenmChangesTypes.chgAddNewField

                        ' A field entry needs a change only when the field is missing from its
                        ' table.
                        blnTableFieldCheckChangeNeeded(vBuffer) = Not (Mod_DataBase.MOD_FunBool_CampoExistente(dbFile, flstTableFieldCheck(vBuffer).TabName, flstTableFieldCheck(vBuffer).FieldName))

                    Case fenmChangesTypes.chgAlterarValorDAsSD3000

                        If intEquipType = 19 Or intEquipType = 34 Then
                            ' Whether the Escrita values need rewriting is decided entirely by
                            ' MOD_PrecisaAlterarValor from the table, the field and the listed
                            ' value strings. Only types 19 and 34 are checked.
                            blnTableFieldCheckChangeNeeded(vBuffer) = Mod_DataBase.MOD_PrecisaAlterarValor(dbFile, flstTableFieldCheck(vBuffer).TabName, flstTableFieldCheck(vBuffer).FieldName, "MXS", "DA1", "DA2", "DA3", "DA4", "FILD", "ERRD", True)

                        End If
                    ' A change type with no handling stops the whole upgrade and returns False.
                    Case Else

                        MsgBox(GetStrings(369 + gintLanguage), MsgBoxStyle.Critical)
                        GoTo Sair

                End Select
            Next

            ' The file is closed after the check pass; the correction pass reopens it once for
            ' each entry that needs a change.
            dbFile.Close()

            'separate file path from file name
            shtPosLastSlash = 0
            strFileNameTitle = ""

            'Separate file path from file name
            '-----------------------------------------------------------------------------------------------

            Dim strFileNameBkp As String

            ' Splits the full name on backslashes. The last piece is the file name, and
            ' strFullPath keeps everything before it, including the trailing backslash:
            ' "C:\Dados\est.mdb" gives "est.mdb" and "C:\Dados\". If there is no backslash,
            ' strFullPath is empty.
            Dim arrayFullPath() As String = pstrFileName.Split("\")

            shtPosLastSlash = arrayFullPath.GetUpperBound(0)
            strFileNameTitle = arrayFullPath(shtPosLastSlash)

            'Create a label with full file path
            strFullPath = Mid(pstrFileName, 1, Len(pstrFileName) - Len(strFileNameTitle))
            '-----------------------------------------------------------------------------------------------


            'corrige tabelas existentes --------------------------------------------------------------------
            For vBuffer = 0 To intNTabs
                If blnTableFieldCheckChangeNeeded(vBuffer) Then

                    strFileNameBkp = ""

                    ' The backup is made only before the first change, so the copy holds the file
                    ' exactly as it was before any of the changes. The user is then told where the
                    ' copy was written.
                    If Not blnFoiFeitoBackup Then '(Backup só na primeira vez) -------------------------------------------

                        strFileNameBkp = Mod_DataBase.MDO_FunStr_GeraBackUpFile(strFullPath, strFileNameTitle)
                        Call Mod_DataBase.MdbSub_GenerateBackUpDB(pstrFileName, strFileNameBkp)
                        blnFoiFeitoBackup = True

                        'inform the backup path to the user

                        MsgBox(GetStrings(277 + gintLanguage) + " " + pstrFileName + " " + _
                        GetStrings(370 + gintLanguage) + " " + _
                        GetStrings(371 + gintLanguage) + " " + strFileNameBkp + " " + _
                        GetStrings(372 + gintLanguage), MsgBoxStyle.Information)

                    End If '---------------------------------------------------------------------------------------------------------------


                    ' Opened again for this single entry and closed again at the end of the entry.
                    dbFile = DAODBEngine_definst.OpenDatabase(pstrFileName)

                    Select Case flstTableFieldCheck(vBuffer).TypeOfChange

                        Case fenmChangesTypes.chgAddNewTable

                            '-----------------------------------------------------------------------------
                            BUFF_LAST_LOG = "Adicionado nova tabela: Information: " & pstrFileName
                            Call Mod_SubRegistraLogError(BUFF_LAST_LOG)
                            '-----------------------------------------------------------------------------
                            Dim dbFile_Bkp As DAO.Database

                            ' The missing table is copied from the template Branco.mdb in
                            ' gstrAppPathDB.
                            dbFile_Bkp = DAODBEngine_definst.OpenDatabase(gstrAppPathDB & "Branco.mdb")

                            'create corrects the table

                            Mod_DataBase.ModSub_CopiaTabela(flstTableFieldCheck(vBuffer).TabName, dbFile_Bkp, dbFile, strFullPath, strFileNameTitle, flstTableFieldCheck(vBuffer).TabName)

                            dbFile_Bkp.Close()

                            '----------------------------------------------------------------------------

                            If StrComp(flstTableFieldCheck(vBuffer).TabName, "Information", CompareMethod.Text) = 0 Then

                                'insert default data on
                                dbsFile = dbFile.OpenRecordset("Information", RecordsetTypeEnum.dbOpenDynaset)

                                ' Seeds Information with version 0.0.0.0. On later opens, the file
                                ' then always passes the version check, because a major version of
                                ' 0 never exceeds the application's.
                                dbsFile.AddNew()
                                dbsFile.Fields("VersionMajor").Value = 0
                                dbsFile.Fields("VersionMinor").Value = 0
                                dbsFile.Fields("VersionBuild").Value = 0
                                dbsFile.Fields("Revision").Value = 0
                                dbsFile.Fields("Data").Value = DateTime.Now
                                dbsFile.Update()
                                dbsFile.Close()

                            End If

                            '----------------------------------------------------------------------------

                        Case fenmChangesTypes.chgAddNewField
                            ' Try adding field

                            Mod_DataBase.Mod_SubAdicionaCampo(dbFile, flstTableFieldCheck(vBuffer).TabName, _
                                     flstTableFieldCheck(vBuffer).FieldName, _
                                     flstTableFieldCheck(vBuffer).Type, _
                                     flstTableFieldCheck(vBuffer).SIZE, False, False, False)

                            '-----------------------------------------------------------------------------
                            BUFF_LAST_LOG = "Adicionado novo campo: " & flstTableFieldCheck(vBuffer).FieldName & ", tabela: " & stNewVal & _
                            "_Config" & ": " & pstrFileName
                            ' Each added field is written to the error log routine, which serves
                            ' as an audit trail.
                            Call Mod_SubRegistraLogError(BUFF_LAST_LOG)
                            '-----------------------------------------------------------------------------

                            If vBuffer = 3 Then

                                'altera o valor do campo DataInicial com Date.Now

                                dbsFile = dbFile.OpenRecordset(flstTableFieldCheck(vBuffer).TabName, RecordsetTypeEnum.dbOpenDynaset)

                                ' Only the current, first record of Equipamento gets DataInicial
                                ' set to the time of the upgrade.
                                dbsFile.Edit()
                                dbsFile.Fields(flstTableFieldCheck(vBuffer).FieldName).Value = DateTime.Now
                                dbsFile.Update()
                                dbsFile.Close()

                            End If 'vBuffer = 3

                            ' Fills defaults into every row of the _Config table: Canal_Inicial
                            ' and Tempo_Varredura get 1, the three Tipo_Retrans fields get 0, and
                            ' Retrans_AutoOuLocal gets 1. These indices only exist as field
                            ' entries for types 1, 5 and 6.
                            If (vBuffer >= 1 And vBuffer <= 2) Or (vBuffer >= 7 And vBuffer <= 10) Then

                                ' coloca valores defaults no caso do canal_inicial e tempo_varredura
                                dbsFile = dbFile.OpenRecordset(flstTableFieldCheck(vBuffer).TabName, RecordsetTypeEnum.dbOpenDynaset)
                                Do While Not (dbsFile.EOF)
                                    dbsFile.Edit()

                                    Select Case vBuffer
                                        Case 1
                                            dbsFile.Fields(flstTableFieldCheck(vBuffer).FieldName).Value = 1
                                        Case 2
                                            dbsFile.Fields(flstTableFieldCheck(vBuffer).FieldName).Value = 1
                                        Case 7
                                            dbsFile.Fields(flstTableFieldCheck(vBuffer).FieldName).Value = 0
                                        Case 8
                                            dbsFile.Fields(flstTableFieldCheck(vBuffer).FieldName).Value = 0
                                        Case 9
                                            dbsFile.Fields(flstTableFieldCheck(vBuffer).FieldName).Value = 0

                                        Case 10
                                            dbsFile.Fields(flstTableFieldCheck(vBuffer).FieldName).Value = 1

                                    End Select

                                    dbsFile.Update()
                                    dbsFile.MoveNext()
                                Loop
                                dbsFile.Close()

                            End If

                        Case fenmChangesTypes.chgAlterarValorDAsSD3000

                            'alterar valores para sd3000

                            If intEquipType = 19 Or intEquipType = 34 Then
                                ' The rewriting of the Escrita values is done by the sd3000 module
                                ' routine, called on the reopened database.
                                mod_sd3000.MDB_Sub_AtualizaValorDA(dbFile, flstTableFieldCheck(vBuffer).TabName, False)
                            End If


                        Case Else

                            MsgBox(GetStrings(369 + gintLanguage), MsgBoxStyle.Critical)
                            GoTo Sair
                    End Select

                    dbFile.Close()


                End If
            Next vBuffer


            ' A backup is made exactly when at least one change was applied. Only then is the
            ' loaded file marked as modified.
            If blnFoiFeitoBackup Then
                Call Sub_IndicarMudanca()
            End If


            Return True
        End If


' Reached on any error or early rejection, but not after the Return statements above. It shows the
' generic message, clears the application wait cursor and reports failure.
Sair:

        MsgBox(GetStrings(369 + gintLanguage), MsgBoxStyle.Critical)
        System.Windows.Forms.Application.UseWaitCursor = False

        Return False

    End Function

    ''' <summary>
    ''' Sets the shared file status to the given flag, which defaults to True. The save menu, the
    ''' toolbar button and the status label (text 191 when modified, empty otherwise) are updated
    ''' only when the flag actually changes. A modified file whose configuration came from a
    ''' download is also flagged as changed after the download. The upload-modify flag is always
    ''' cleared, even when called with False.
    ''' </summary>
    Public Sub Sub_IndicarMudanca(Optional ByVal pblnFileChanged As Boolean = True)

        If Mod_Comm.gobjFileStatus.Modified <> pblnFileChanged Then

            'indicates file modification
            Mod_Comm.gobjFileStatus.SetModifyFlag(pblnFileChanged,
                           Me.mnuFileSave, _tbToolBar_Save)

            If Mod_Comm.gobjFileStatus.Modified Then
                stBarLblStatusFileModify.Text = GetStrings(191 + gintLanguage)
            Else
                stBarLblStatusFileModify.Text = ""
            End If

        End If

        ' Checked after the update above, so a call with True on a downloaded configuration always
        ' sets the modify-after-download flag.
        If gobjFileStatus.Modified Then

            If gobjFileStatus.ConfigIsDownloaded Then
                'a file that was downloaded and modified
                gobjFileStatus.SetModifyAfterDwlFlag(True, Nothing, Nothing)
            End If

        End If

        'reset not uploaded yet
        Mod_Comm.gobjFileStatus.SetUploadModifyFlag(False)


    End Sub

    ''' <summary>
    ''' When the online status is nonzero, the save is queued as an asynchronous command instead of
    ''' being run here. Offline, CmdFileSaveAs runs at once.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        Dim Cont As Long
        Dim buff_fileName As String = ""

        If gintOnLineStatus <> 0 Then

            ' Grows the queue by one entry. With UBound 4, element 5 is added and filled below.
            ' UBound needs the array to already exist.
            Cont = UBound(gAsyncCmmdSend) + 1
            ReDim Preserve gAsyncCmmdSend(CType(Cont, Integer))

            gAsyncCmmdSend(CType(Cont, Integer)).Buffer = 2
            gAsyncCmmdSend(CType(Cont, Integer)).TimeOut = 1000
            gAsyncCmmdSend(CType(Cont, Integer)).CommandIndex = gcstAsyncOLExeCmdSave
        Else
            'close the file if it's opened and get its path and filename
            CmdFileSaveAs()
        End If

    End Sub


#End Region

End Class
