Imports System.Data.OleDb
Imports DAO
Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module Mod_DataBase

    Public Sub ModSub_CopiaTabela(ByVal pstrTableNameSource As String, ByRef pdbDBSource As DAO.Database, ByRef pdbDBDest As DAO.Database, ByVal pstrPathDest As String, ByVal pstrDBNameDest As String, ByVal pstrTableNameDest As String)

        Dim strSQL As String

        Try

            pdbDBDest.TableDefs.Refresh()

            'Verifica se a tabela existe no banco de dados de destino, caso exista deleta a tabela

            If Mod_FunBool_TabelaExiste(pdbDBDest, pstrTableNameDest) = True Then
                Call ModSub_DeletaTabela(pdbDBDest, pstrTableNameDest)
            End If

            ' The statement runs on the source database. The IN clause makes Jet create the
            ' destination table in the file pstrPathDest & pstrDBNameDest, so pstrPathDest must
            ' end with a path separator. SELECT INTO copies columns and rows, but not indexes or
            ' the primary key.
            strSQL = "SELECT * INTO [" & pstrTableNameDest & "] IN '" & pstrPathDest & pstrDBNameDest & "' FROM [" & pstrTableNameSource & "];"
            pdbDBSource.Execute(strSQL)

        Catch myerror As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Scans a text file line by line and returns True at the first line containing pstrSearchText.
    ''' It returns False for an empty file or when nothing matches. It uses the fixed file number 1,
    ''' so it must not be called while another file is open under number 1. A missing file raises an
    ''' error from FileOpen.
    ''' </summary>
    Public Function Funbln_IsTextExist(ByVal pstrSearchText As String, ByVal pstrFile As String) As Boolean

        Dim strLine As String = ""

        ' Declare local variables
        Dim intLineCount As Integer
        intLineCount = 0

        ' Open file and read contents
        FileOpen(1, pstrFile, OpenMode.Input)

        If EOF(1) = False Then
            Do While Not EOF(1)
                strLine = LineInput(1)

                intLineCount = intLineCount + 1
                If InStr(1, strLine, pstrSearchText) <> 0 Then
                    Funbln_IsTextExist = True

                    Exit Do
                Else
                    Funbln_IsTextExist = False

                End If
            Loop
        End If
        FileClose(1)

    End Function

    ''' <summary>
    ''' Creates an empty Access database at pstrPath &amp; pstrDatabaseName &amp; ".mdb". If the
    ''' file exists and pblnDeleteDatabase is False, nothing changes. If pblnDeleteDatabase is True,
    ''' the file is deleted and recreated. pstrPath must end with a path separator.
    ''' </summary>
    Public Sub ModSub_CriaBancoDeDados(ByVal pstrPath As String, ByVal pstrDatabaseName As String, ByVal pblnDeleteDatabase As Boolean, ByVal pblnCheckDBExist As Boolean)

        Dim pstrFileName As String
        Dim objDB As DAO.Database

        pstrFileName = Dir(pstrPath & pstrDatabaseName & ".mdb")


        'If Database exists and must not be deleted then, exit;
        If StrComp(pstrFileName, pstrDatabaseName & ".mdb", vbTextCompare) = 0 Then
            pblnCheckDBExist = True

            If pblnDeleteDatabase = True Then
                Kill(pstrPath & (pstrDatabaseName & ".mdb"))
            Else

                Exit Sub
            End If
        Else
            pblnCheckDBExist = False
        End If


        ' No extension is passed, so DAO adds ".mdb". The locale string is the DAO general sort
        ' order, dbLangGeneral.
        objDB = DAODBEngine_definst.CreateDatabase(pstrPath & pstrDatabaseName, ";LANGID=0x0809;CP=1252;COUNTRY=0")

        If objDB Is Nothing Then
            MsgBox(GetStrings(385 + gintLanguage), vbCritical)
            Exit Sub
        Else

            objDB.Close()


        End If

    End Sub

    ''' <summary>
    ''' This overload checks and deletes using the extension given in pblnExtension, which must
    ''' include the leading dot.
    ''' </summary>
    Public Sub ModSub_CriaBancoDeDados(ByVal pstrPath As String, ByVal pstrDatabaseName As String, ByVal pblnDeleteDatabase As Boolean, ByVal pblnCheckDBExist As Boolean, ByVal pblnExtension As String)

        Dim pstrFileName As String
        Dim objDB As DAO.Database

        pstrFileName = Dir(pstrPath & pstrDatabaseName & pblnExtension)


        'If Database exists and must not be deleted then, exit;
        If StrComp(pstrFileName, pstrDatabaseName & pblnExtension, vbTextCompare) = 0 Then
            pblnCheckDBExist = True

            If pblnDeleteDatabase = True Then
                Kill(pstrPath & (pstrDatabaseName & pblnExtension))
            Else

                Exit Sub
            End If
        Else
            pblnCheckDBExist = False
        End If


        objDB = DAODBEngine_definst.CreateDatabase(pstrPath & pstrDatabaseName, ";LANGID=0x0809;CP=1252;COUNTRY=0")

        If objDB Is Nothing Then
            MsgBox(GetStrings(385 + gintLanguage), vbCritical)
            Exit Sub
        Else

            objDB.Close()


        End If

    End Sub

    ''' <summary>
    ''' Refreshes first so that tables added or dropped through SQL are seen. The name must match
    ''' exactly.
    ''' </summary>
    Public Function Mod_FunBool_TabelaExiste(ByRef pdbDatabase As Database, ByVal pstrTableName As String) As Boolean

        pdbDatabase.TableDefs.Refresh()
        Mod_FunBool_TabelaExiste = False

        For Each tbdTable As TableDef In pdbDatabase.TableDefs

            If tbdTable.Name = pstrTableName Then
                Mod_FunBool_TabelaExiste = True
                Exit Function
            End If
        Next tbdTable
    End Function

    Public Sub Mod_SubAdicionaCampo(ByVal pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pvarFieldType As Object, ByVal pvarFieldSize As Object, ByVal pblnFieldIndex As Boolean, ByVal pblnFieldPrimary As Boolean, ByVal pblnFieldUnique As Boolean)

        'MODULO PARA ADICIONAR CAMPO AO BANCO DE DADOS

        ' Atualizando as tabelas existentes no Banco de dados

        pdbDatabase.TableDefs.Refresh()


        ' The table must already exist; TableDefs(pstrTableName) raises an error otherwise.
        With pdbDatabase.TableDefs(pstrTableName)

            ' Cria o novo campo com as devidas propriedades passadas como parâmetros

            Dim fieldCampo As Field = .CreateField(pstrFieldName, pvarFieldType, pvarFieldSize)

            ' e o adicione-o à tabela!

            .Fields.Append(fieldCampo)
            ' set indexing

            If pblnFieldIndex Then
                ' The index is always named "PrimaryKey" regardless of the flags. Only one indexed
                ' field per table can be added through this sub, because a second one would clash
                ' with the existing index name.
                Dim indIndex As Index = pdbDatabase.TableDefs(pstrTableName).CreateIndex("PrimaryKey")
                indIndex.Name = "PrimaryKey"
                indIndex.Unique = pblnFieldUnique
                indIndex.Primary = pblnFieldPrimary
                indIndex.Fields = pstrFieldName

                pdbDatabase.TableDefs(pstrTableName).Indexes.Append(indIndex)
            End If

            'Caso o tipo do campo seja texto, o campo passa a aceitar texto vazio
            If pvarFieldType = DAO.DataTypeEnum.dbText Then
                ' AllowZeroLength is set only after the field has been appended to the table.
                .Fields(pstrFieldName).AllowZeroLength = True
            End If

        End With
    End Sub

    Public Sub ModSub_DeletaTabela(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String)

        If Mod_FunBool_TabelaExiste(pdbDatabase, pstrTableName) = True Then
            ' Brackets allow table names containing spaces. A table that does not exist is
            ' silently skipped.
            pdbDatabase.Execute("DROP TABLE [" & pstrTableName & "];")
        End If

    End Sub

    Public Function MDB_FunIntGetIDDevice(ByVal pstrNameDevice As String, ByVal pintVersao As Integer) As Integer
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Retorna o ID do Equipamento
        'Parametros    ..: String com o Nome do equipamento e versão
        '
        'Obs. de uso   ..: Retorno: Integer
        '-------------------------------------------------------------------------------

        Dim SQL As String
        Dim rstDadosGerais As DAO.Recordset

        ' Single quotes in the name are doubled to keep the SQL literal intact. The function
        ' returns 0 when no row matches.
        SQL = "SELECT * FROM Equipamento WHERE [Nome] = '" & Replace(pstrNameDevice, "'", "''") & "' AND Versao = " & pintVersao & " ;"

        rstDadosGerais = gdbConst.OpenRecordset(SQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDadosGerais.EOF Then
            MDB_FunIntGetIDDevice = rstDadosGerais.Fields("id").Value

        Else
            MDB_FunIntGetIDDevice = 0

        End If

        rstDadosGerais.Close()

    End Function

    ''' <summary>
    ''' Returns Nothing when Index has no row.
    ''' </summary>
    Public Function MDB_FunStrParidade(ByVal Index As Short) As String

        Dim SQL As String
        Dim rstDadosGerais As DAO.Recordset

        SQL = "SELECT * FROM Paridade WHERE Index = " & Index & " ; "

        rstDadosGerais = gdbConst.OpenRecordset(SQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDadosGerais.EOF Then
            MDB_FunStrParidade = rstDadosGerais.Fields("Paridade").Value
        End If
        rstDadosGerais.Close()

    End Function

    Public Function MDB_FunStrBaudRate(ByVal Index As Short) As String

        Dim SQL As String
        Dim rstDadosGerais As DAO.Recordset

        SQL = "SELECT * FROM BaudRate WHERE Index = " & Index & " ; "

        rstDadosGerais = gdbConst.OpenRecordset(SQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDadosGerais.EOF Then
            MDB_FunStrBaudRate = rstDadosGerais.Fields("Taxa").Value
        End If
        rstDadosGerais.Close()

    End Function

    ''' <summary>
    ''' Returns 0 when the parity text has no row.
    ''' </summary>
    Public Function MDB_FunIntParidade(ByVal pstrPar As String) As Integer

        Dim SQL As String
        Dim rstDadosGerais As DAO.Recordset

        SQL = "SELECT * FROM Paridade WHERE Paridade = '" & Replace(pstrPar, "'", "''") & "' ; "

        rstDadosGerais = gdbConst.OpenRecordset(SQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDadosGerais.EOF Then
            MDB_FunIntParidade = rstDadosGerais.Fields("Index").Value
        End If
        rstDadosGerais.Close()

    End Function

    ''' <summary>
    ''' Returns 0 when the baud rate has no row.
    ''' </summary>
    Public Function MDB_FunIntBaudRate(ByVal Taxa As Integer) As Integer

        Dim SQL As String
        Dim rstDadosGerais As DAO.Recordset

        SQL = "SELECT * FROM BaudRate WHERE Taxa = " & Taxa & " ; "

        rstDadosGerais = gdbConst.OpenRecordset(SQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDadosGerais.EOF Then
            MDB_FunIntBaudRate = rstDadosGerais.Fields("Index").Value
        End If
        rstDadosGerais.Close()

    End Function

    ''' <summary>
    ''' The table name is the equipment name plus "_Modbus". The function returns -1 when the
    ''' mnemonic is not found.
    ''' </summary>
    Public Function MDB_FunGetOffsetFromMnemonico(ByVal pstrMne As String, ByVal pstrEquip As String) As Integer
        '-------------------------------------------------------------------------------
        'Parametros    ..: String com o Mnemônico e o Nome do equipamento
        'Obs. de uso   ..: Retorno: Integer
        '-------------------------------------------------------------------------------

        Dim SQL As String
        Dim rstDadosGerais As DAO.Recordset
        SQL = "SELECT * FROM [" & pstrEquip & "_Modbus] WHERE Mnemonico = '" & Replace(pstrMne, "'", "''") & "';"

        rstDadosGerais = gdbConst.OpenRecordset(SQL, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstDadosGerais.EOF Then

            MDB_FunGetOffsetFromMnemonico = rstDadosGerais.Fields("Offset").Value
        Else
            MDB_FunGetOffsetFromMnemonico = -1
        End If
        rstDadosGerais.Close()

    End Function

    Public Sub Mod_Sub_PreparaDM310Report()

        ' Pushes the in-memory channel and alarm arrays into the Trab tables first, so the report
        ' built below reflects current edits rather than the last stored values.
        Call Mod_Sub_AtualizaDataBaseConfig()

        Dim rstConfig As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim rstEquip As DAO.Recordset
        Dim intID As Integer = 0
        Dim strNomeEquip As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEquip)

        rstConfig = gdbTrab.OpenRecordset(strNomeEquip & "_Config", RecordsetTypeEnum.dbOpenDynaset)


        'Apaga a tabela Print se já existir no banco de dados Trab, caso exista a estrutura antiga 
        'durante o Update da versão ocorre o problema de concatenamento de mdb antigo com o rmt criado 
        'nos novos estilos, desta forma essa rotina é necessário para "Limpar" o objeto de Print caso esteja em mdb velho

        If Mod_FunBool_TabelaExiste(gdbTrab, strNomeEquip & "_Print") = True Then
            Call ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Print")
        End If

        ' Brings a fresh copy of the _Print table, with its structure and rows, from gdbConst into
        ' Trab.mdb. The target file must be the one gdbTrab has open, because the rows added below
        ' go through gdbTrab.
        Call ModSub_CopiaTabela(strNomeEquip & "_Print", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquip & "_Print")

        'Criar um novo dynaset NOVO, OU de padrão com todas os campos que serão utilizados para gerar o relatório dinamicamente 
        'rst(Print) nessa tela devem conter todos os campos de elementos a serem exibidos com formatações
        'necessárias conforme cada caso

        If Not rstConfig.EOF Then
            Do Until rstConfig.EOF 'Enquanto não for o final do dynaset faça o preenchimeto do rst (Preenchimeto do relatório)
                'Criar um novo dynaset NOVO, OU um de padrão com todas os campos que serão utilizados para gerar o relatório dinamicamente 

                Dim rstPrint As DAO.Recordset = gdbTrab.OpenRecordset(strNomeEquip & "_Print", RecordsetTypeEnum.dbOpenDynaset)

                rstPrint.AddNew()

                rstPrint.Fields("IndexCanal").Value = rstConfig.Fields("IndexCanal").Value
                rstPrint.Fields("TipoSensor").Value = Mod_FunStrGetNameOfSensor(rstConfig.Fields("TipoSensor").Value)
                rstPrint.Fields("Offset").Value = rstConfig.Fields("Offset").Value
                rstPrint.Fields("PDecimal").Value = Mod_FunstrGetCasaDecimal(rstConfig.Fields("PDecimal").Value)

                ' Ind_Min is stored as a raw 16-bit register value. When bit 15 (32768) is set, it
                ' is read as a two's complement negative. For example, 65036 becomes -(65536 -
                ' 65036) = -500, while 1200 stays 1200.
                If (rstConfig.Fields("Ind_Min").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Min").Value = -1 * (65536 - rstConfig.Fields("Ind_Min").Value)
                Else
                    rstPrint.Fields("Ind_Min").Value = rstConfig.Fields("Ind_Min").Value
                End If

                ' This is the same 16-bit two's complement conversion as Ind_Min. For example,
                ' 65535 becomes -1 and 32767 stays 32767.
                If (rstConfig.Fields("Ind_Max").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Max").Value = -1 * (65536 - rstConfig.Fields("Ind_Max").Value)
                Else
                    rstPrint.Fields("Ind_Max").Value = rstConfig.Fields("Ind_Max").Value
                End If

                ' Alarme_1 codes map to language strings: 0 to string 89, 1 to string 90, and any
                ' other value to string 91, each offset by gintLanguage.
                If rstConfig.Fields("Alarme_1").Value = 0 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_1").Value = 1 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_1").Value = GetStrings(91 + gintLanguage)
                End If

                If rstConfig.Fields("Alarme_2").Value = 0 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_2").Value = 1 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_2").Value = GetStrings(91 + gintLanguage)
                End If
                'CONDICAO PARA TIPO_RETRANS_PV
                If rstConfig.Fields("Tipo_Retrans_PV").Value = 0 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 0
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "0-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(18 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 1 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "0-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(19 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 2 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "4-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(18 + gintLanguage)
                ElseIf rstConfig.Fields("Tipo_Retrans_PV").Value = 3 Then
                    rstPrint.Fields("Tipo_Retrans_PV").Value = 1
                    rstPrint.Fields("Tipo_Retrans_PV_Fator1").Value = "4-20mA"
                    rstPrint.Fields("Tipo_Retrans_PV_Fator2").Value = GetStrings(19 + gintLanguage)
                End If

                rstPrint.Fields("Tipo_Retrans_LHigh").Value = rstConfig.Fields("Tipo_Retrans_LHigh").Value
                rstPrint.Fields("Tipo_Retrans_LLow").Value = rstConfig.Fields("Tipo_Retrans_LLow").Value
                rstPrint.Fields("Retrans_AutoOuLocal").Value = rstConfig.Fields("Retrans_AutoOuLocal").Value
                rstPrint.Fields("Config_Modo_Reles").Value = rstConfig.Fields("Config_Modo_Reles").Value


                rstPrint.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                rstPrint.Close()

                rstConfig.MoveNext()
            Loop


        End If
        rstConfig.Close()

        'fazer o mesmo procedimento para o Alarme
        'como ficaria o proximo dynaset, agora referente a tabela Alarm

        rstAlarm = gdbTrab.OpenRecordset(strNomeEquip & "_Alarm", RecordsetTypeEnum.dbOpenDynaset)

        'A tabela AlarmeReport é como se fosse o mesmo histórico de cada alarme para cada canal
        'então é necessário deletar os dados para poder regravar posterior, pois essa tabela pode ter 
        'sido preenchida por outro programa
        'gdbtrab=>base de dados objeto que esta salvo o arquivo RMT localmente na maquina

        gdbTrab.Execute("DELETE * FROM [" & strNomeEquip & "_AlarmeReport];")

        If Not rstAlarm.EOF Then
            Do Until rstAlarm.EOF
                'Novamente abre um novo dynaset com os dados de que serão necessários a serem preenchidos para ER;
                'sem limitação do SQL pois nesse datset é considerado no final a ultimos acréscimo(Novos canais adicionados).
                Dim rstAlarmReport As DAO.Recordset = gdbTrab.OpenRecordset(strNomeEquip & "_AlarmeReport", RecordsetTypeEnum.dbOpenDynaset)

                rstAlarmReport.AddNew()

                rstAlarmReport.Fields("IndexCanal").Value = rstAlarm.Fields("IndexCanal").Value
                rstAlarmReport.Fields("Alarme").Value = rstAlarm.Fields("Alarme").Value
                rstAlarmReport.Fields("Histerese").Value = rstAlarm.Fields("Histerese").Value
                rstAlarmReport.Fields("Cond_Alarme").Value = Mod_FunstrGetAlarme(rstAlarm.Fields("Cond_Alarme").Value)
                rstAlarmReport.Fields("Espera").Value = rstAlarm.Fields("Espera").Value
                rstAlarmReport.Fields("SetPoint").Value = rstAlarm.Fields("SetPoint").Value

                'Chama o Update que salva os dados adicionados ao campo;
                rstAlarmReport.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                rstAlarmReport.Close()

                rstAlarm.MoveNext()
            Loop


        End If
        rstAlarm.Close()


        Dim strLanguage As String
        Dim strSQLEqui As String = String.Empty

        'Altera o descritivo da tabela de Canais no grid de acordo com cada idioma escolhido.
        'pega o idioma escolhido para exibição, através de gintLanguage, que devolve o suffixo padão de língua a ser exibido/usado.
        strLanguage = GetStrings(392 + gintLanguage)

        strSQLEqui = "SELECT * FROM Equipamento WHERE Id = " & intID & " ;"

        rstEquip = gdbConst.OpenRecordset(strSQLEqui, RecordsetTypeEnum.dbOpenDynaset)

        ' If there is no Equipamento row for intID, the sub stops here and the description in Trab
        ' is not updated.
        If Not rstEquip.EOF Then

        Else
            MsgBox("Equipamento Id " & intID, vbCritical)
            rstEquip.Close()
            Exit Sub
        End If


        Dim rstEquipmentTrab1 As DAO.Recordset = gdbTrab.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)

        ' Equipamento in Trab is treated as a single-row table. The first row is edited, or one
        ' row is added when the table is empty.
        If Not rstEquipmentTrab1.EOF Then
            rstEquipmentTrab1.Edit()
        Else
            rstEquipmentTrab1.AddNew()
        End If
        ' The source column is "Descricao" plus the language suffix from GetStrings(392 +
        ' gintLanguage). Every supported language needs a matching column in Equipamento in
        ' gdbConst.
        rstEquipmentTrab1.Fields("Descricao").Value = rstEquip.Fields("Descricao" & strLanguage).Value
        rstEquipmentTrab1.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        rstEquipmentTrab1.Close()

        rstEquip.Close()

    End Sub

    Public Sub Mod_Sub_PreparaXM210Report()


        Dim rstConfig As DAO.Recordset
        Dim rstAlarm As DAO.Recordset
        Dim rstEquip As DAO.Recordset
        Dim intID As Integer = 0
        Dim strNomeEquip As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEquip)

        ' The XM210 path does not sync the arrays. Instead, if the alarm config form is open with
        ' its channel panel visible, that channel is saved to the database first so the report
        ' includes it.
        If MGE_CheckIsFormOpened("frmXm210AlarmeConfig") Then
            ' Is Loaded.

            Dim intCanal As Integer = frmXm210AlarmeConfig.fintCanal

            If frmXm210AlarmeConfig.panelConfigCanal.Visible = True Then
                Dim blnResultSave As Boolean = frmXm210AlarmeConfig.FunBlnSalvarBDDadosCanal(intCanal)
            End If


        End If

        rstConfig = gdbTrab.OpenRecordset(strNomeEquip & "_Config", RecordsetTypeEnum.dbOpenDynaset)


        'Apaga a tabela Print se já existir no banco de dados Trab, caso exista a estrutura antiga 
        'durante o Update da versão ocorre o problema de concatenamento de mdb antigo com o rmt criado 
        'nos novos estilos, desta forma essa rotina é necessário para "Limpar" o objeto de Print caso esteja em mdb velho

        If Mod_FunBool_TabelaExiste(gdbTrab, strNomeEquip & "_Print") = True Then
            Call ModSub_DeletaTabela(gdbTrab, strNomeEquip & "_Print")
        End If

        Call ModSub_CopiaTabela(strNomeEquip & "_Print", gdbConst, gdbTrab, gstrAppPathDB, "Trab.mdb", strNomeEquip & "_Print")

        'Criar um novo dynaset NOVO, OU de padrão com todas os campos que serão utilizados para gerar o relatório dinamicamente 
        'rst(Print) nessa tela devem conter todos os campos de elementos a serem exibidos com formatações
        'necessárias conforme cada caso

        If Not rstConfig.EOF Then
            Do Until rstConfig.EOF 'Enquanto não for o final do dynaset faça o preenchimeto do rst (Preenchimeto do relatório)
                'Criar um novo dynaset NOVO, OU um de padrão com todas os campos que serão utilizados para gerar o relatório dinamicamente 

                Dim rstPrint As DAO.Recordset = gdbTrab.OpenRecordset(strNomeEquip & "_Print", RecordsetTypeEnum.dbOpenDynaset)

                rstPrint.AddNew()

                rstPrint.Fields("IndexCanal").Value = rstConfig.Fields("IndexCanal").Value
                rstPrint.Fields("TipoSensor").Value = Mod_FunStrGetNameOfSensor(rstConfig.Fields("TipoSensor").Value)
                rstPrint.Fields("Offset").Value = rstConfig.Fields("Offset").Value
                rstPrint.Fields("PDecimal").Value = Mod_FunstrGetCasaDecimal(rstConfig.Fields("PDecimal").Value)

                ' Ind_Min is a raw 16-bit register value, and bit 15 marks a negative number. For
                ' example, 65036 becomes -500.
                If (rstConfig.Fields("Ind_Min").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Min").Value = -1 * (65536 - rstConfig.Fields("Ind_Min").Value)
                Else
                    rstPrint.Fields("Ind_Min").Value = rstConfig.Fields("Ind_Min").Value
                End If

                ' This is the same two's complement conversion as Ind_Min. For example, 65535
                ' becomes -1.
                If (rstConfig.Fields("Ind_Max").Value And 32768) = 32768 Then
                    rstPrint.Fields("Ind_Max").Value = -1 * (65536 - rstConfig.Fields("Ind_Max").Value)
                Else
                    rstPrint.Fields("Ind_Max").Value = rstConfig.Fields("Ind_Max").Value
                End If

                If rstConfig.Fields("Alarme_1").Value = 0 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_1").Value = 1 Then
                    rstPrint.Fields("Alarme_1").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_1").Value = GetStrings(91 + gintLanguage)
                End If

                If rstConfig.Fields("Alarme_2").Value = 0 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(89 + gintLanguage)
                ElseIf rstConfig.Fields("Alarme_2").Value = 1 Then
                    rstPrint.Fields("Alarme_2").Value = GetStrings(90 + gintLanguage)
                Else
                    rstPrint.Fields("Alarme_2").Value = GetStrings(91 + gintLanguage)
                End If

                rstPrint.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                rstPrint.Close()

                rstConfig.MoveNext()
            Loop


        End If
        rstConfig.Close()

        'fazer o mesmo procedimento para o Alarme
        'como ficaria o proximo dynaset, agora referente a tabela Alarm

        rstAlarm = gdbTrab.OpenRecordset(strNomeEquip & "_Alarm", RecordsetTypeEnum.dbOpenDynaset)

        'A tabela AlarmeReport é como se fosse o mesmo histórico de cada alarme para cada canal
        'então é necessário deletar os dados para poder regravar posterior, pois essa tabela pode ter 
        'sido preenchida por outro programa
        'gdbtrab=>base de dados objeto que esta salvo o arquivo RMT localmente na maquina

        gdbTrab.Execute("DELETE * FROM [" & strNomeEquip & "_AlarmeReport];")

        If Not rstAlarm.EOF Then
            Do Until rstAlarm.EOF
                'Novamente abre um novo dynaset com os dados de que serão necessários a serem preenchidos para ER;
                'sem limitação do SQL pois nesse datset é considerado no final a ultimos acréscimo(Novos canais adicionados).
                Dim rstAlarmReport As DAO.Recordset = gdbTrab.OpenRecordset(strNomeEquip & "_AlarmeReport", RecordsetTypeEnum.dbOpenDynaset)

                rstAlarmReport.AddNew()

                rstAlarmReport.Fields("IndexCanal").Value = rstAlarm.Fields("IndexCanal").Value
                rstAlarmReport.Fields("Alarme").Value = rstAlarm.Fields("Alarme").Value
                rstAlarmReport.Fields("Histerese").Value = rstAlarm.Fields("Histerese").Value
                rstAlarmReport.Fields("Cond_Alarme").Value = Mod_FunstrGetAlarme(rstAlarm.Fields("Cond_Alarme").Value)
                rstAlarmReport.Fields("Espera").Value = rstAlarm.Fields("Espera").Value
                rstAlarmReport.Fields("SetPoint").Value = rstAlarm.Fields("SetPoint").Value

                'Chama o Update que salva os dados adicionados ao campo;
                rstAlarmReport.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                rstAlarmReport.Close()

                rstAlarm.MoveNext()
            Loop


        End If
        rstAlarm.Close()

        Dim strLanguage As String
        Dim strSQLEqui As String = String.Empty

        'Altera o descritivo da tabela de Canais no grid de acordo com cada idioma escolhido.
        'pega o idioma escolhido para exibição, através de gintLanguage, que devolve o suffixo padão de língua a ser exibido/usado.
        strLanguage = GetStrings(392 + gintLanguage)


        strSQLEqui = "SELECT * FROM Equipamento WHERE Id = " & intID & " ;"

        rstEquip = gdbConst.OpenRecordset(strSQLEqui, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstEquip.EOF Then

        Else
            MsgBox("Equipamento Id " & intID, vbCritical)
            rstEquip.Close()
            Exit Sub
        End If


        Dim rstEquipmentTrab1 As DAO.Recordset = gdbTrab.OpenRecordset("Equipamento", RecordsetTypeEnum.dbOpenDynaset)

        If Not rstEquipmentTrab1.EOF Then
            rstEquipmentTrab1.Edit()
        Else
            rstEquipmentTrab1.AddNew()
        End If
        rstEquipmentTrab1.Fields("Descricao").Value = rstEquip.Fields("Descricao" & strLanguage).Value
        rstEquipmentTrab1.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
        rstEquipmentTrab1.Close()

        rstEquip.Close()

    End Sub

    ''' <summary>
    ''' Copies the language-specific description of each Modbus register from gdbConst to the table
    ''' of the same name in gdbTrab, matching rows by Offset. It stops at the first Offset with no
    ''' row in Trab; rows already processed stay updated. If an Offset appears twice in Trab, only
    ''' the first match is edited.
    ''' </summary>
    Public Sub Mdb_UpdateFieldDescription()

        Dim rstEquipmentModbus As DAO.Recordset
        Dim rstEquipmentModbusTrab As DAO.Recordset
        Dim strSQLEDB As String = String.Empty
        Dim strLanguage As String
        Dim intTID As Integer
        Dim strTNameEquip As String

        'Altera o descritivo da tabela de Canais no grid de acordo com cada idioma escolhido.
        'pega o idioma escolhido para exibição, através de gintLanguage, que devolve o suffixo padão de língua a ser exibido/usado.
        strLanguage = GetStrings(392 + gintLanguage)
        intTID = 0
        strTNameEquip = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intTID, strTNameEquip)

        strSQLEDB = "SELECT * From [" & strTNameEquip & "_Modbus] ;"

        rstEquipmentModbus = gdbConst.OpenRecordset(strSQLEDB, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstEquipmentModbus.EOF Then

            Do Until rstEquipmentModbus.EOF


                ' Offset is inserted as a bare number, so it must be numeric.
                strSQLEDB = "SELECT * From [" & strTNameEquip & "_Modbus] WHERE Offset = " & rstEquipmentModbus.Fields("Offset").Value & " ;"
                rstEquipmentModbusTrab = gdbTrab.OpenRecordset(strSQLEDB, RecordsetTypeEnum.dbOpenDynaset)

                If Not rstEquipmentModbusTrab.EOF Then

                    rstEquipmentModbusTrab.Edit()

                    rstEquipmentModbusTrab.Fields("Descricao").Value = rstEquipmentModbus.Fields("Descricao" & strLanguage).Value
                    rstEquipmentModbusTrab.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)
                Else
                    MsgBox("Offset " & rstEquipmentModbus.Fields("Offset").Value, vbCritical)
                    rstEquipmentModbusTrab.Close()
                    Exit Do
                End If

                rstEquipmentModbusTrab.Close()

                rstEquipmentModbus.MoveNext()
            Loop


        End If
        rstEquipmentModbus.Close()

    End Sub

    ''' <summary>
    ''' Writes a compacted copy of pstrFileName to pstrBackupFileName. Any file already at the
    ''' target is deleted first, because CompactDatabase will not overwrite an existing file. DAO
    ''' also requires the source database to be closed during compaction.
    ''' </summary>
    Public Sub MdbSub_GenerateBackUpDB(ByVal pstrFileName As String, ByVal pstrBackupFileName As String)
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Gerar uma cópia de segurança do arquivo
        'Parametros    ..: ** pstrFileName: Arquivo a ser usado para backup
        '                 ** pstrBackupFileName: Arquivo de Backup que será copiado
        '-------------------------------------------------------------------------------

        Dim strBAckFileName As String = ""
        Dim strTempFileName As String = ""

        On Error GoTo BackupFalha

        'Deleta arquivo temp com msm nome
        strTempFileName = pstrBackupFileName

        strBAckFileName = Dir(strTempFileName)

        If Len(strBAckFileName) > 0 Then
            Kill(strTempFileName)
        End If

        'Compacta banco de dados aberto em BAckupFileName
        DAODBEngine_definst.CompactDatabase(pstrFileName, strTempFileName)

        Exit Sub

BackupFalha:

        ' On any failure, a message is shown and the wait cursor is cleared. The caller receives
        ' no result.
        MsgBox(GetStrings(386 + gintLanguage), vbCritical)
        Application.UseWaitCursor = False

    End Sub

    ''' <summary>
    ''' Creates an empty table pstrToTableName in pdbTo_db with the field definitions of
    ''' pstrFromTableName in pdbFrom_db, and optionally its indexes. Any existing destination table
    ''' is dropped. Returns False if the source table is missing or any step fails.
    ''' </summary>
    Public Function Mod_CopiaEstruturaTabela(ByRef pdbFrom_db As DAO.Database, ByRef pdbTo_db As DAO.Database, ByVal pstrFromTableName As String, ByVal pstrToTableName As String, ByVal pblnCreate_Idx As Boolean) As Boolean
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Copia uma estrutura de dados de uma tabela para um
        '                 banco criado novo sem os dados do original.
        'Parametros    ..: pdbFrom_db = Banco de origem
        '                 pdbTo_db = Banco de destino
        '                 pstrFromTableName = Nome da Tabela de origem
        '                 pstrToTableName = Nome da Tabela de destino
        '                 pblnCreate_Idx = Se TRUE cria índices
        '
        'Obs. de uso   ..: Rotina validada com sucesso integral na conversão da
        '                 aplicação de Firebird para Access quando usamos
        '                 objetos DAO e não pelo Command Execute como antes.
        '                 Poder reutilizada quando necessário.
        '-------------------------------------------------------------------------------

        Dim iAppend As Integer
        Dim iFlds As Integer
        Dim idxLoopIdxs As Index
        Dim dbIndex As Index
        Dim fdpToField As Field
        Dim fdpNewField As Field

        Dim strLastError As String

        Dim strErrMsg As String
        Dim iErrCod As String
        Dim strTempLabel As String

        Dim tdfTable As TableDef
        Dim tdfTempTable As New TableDef

        strTempLabel = ""
        iErrCod = ""
        strErrMsg = ""
        strLastError = ""

        strErrMsg = GetStrings(386 + gintLanguage)

        On Error GoTo Falha

        pdbFrom_db.TableDefs.Refresh()
        pdbTo_db.TableDefs.Refresh()

        strTempLabel = 20


        'Verifica se o banco de dados de origem existe
        If Mod_FunBool_TabelaExiste(pdbFrom_db, pstrFromTableName) = True Then
            strTempLabel = 210

            'Verifica se não existe uma tabela com o nome do banco de dados de destino,caso exista, exclui a mesma
            If Mod_FunBool_TabelaExiste(pdbTo_db, pstrToTableName) = True Then
                strTempLabel = 220
                Call ModSub_DeletaTabela(pdbTo_db, pstrToTableName)
            End If

        Else
            strTempLabel = 230
            GoTo Falha
        End If

        strTempLabel = 30

        ' Cria um objeto TableDef temporário. O nome fornecido não importa,
        ' contanto que ele não viole as regras de nomenclatura para objetos do Jet.

        tdfTempTable.Name = pstrToTableName

        tdfTable = pdbFrom_db.TableDefs(pstrFromTableName)

        ' Transferindo os campos Existentes para o Banco de dados de Destino

        strTempLabel = 40

        ' Only name, type, size and attributes are carried over. Other field properties, such as
        ' default values or validation rules, are not copied.
        For Each fdpToField In tdfTable.Fields
            fdpNewField = New Field()
            fdpNewField.Name = fdpToField.Name
            fdpNewField.Type = fdpToField.Type
            fdpNewField.Size = fdpToField.Size
            fdpNewField.Attributes = fdpToField.Attributes
            tdfTempTable.Fields.Append(fdpNewField)
        Next

        ' Transferindo também os Índices

        If pblnCreate_Idx Then

            ' Each index keeps its name, field list, Unique and Primary settings. Other index
            ' properties take their defaults.
            For Each idxLoopIdxs In tdfTable.Indexes
                dbIndex = New DAO.Index()
                dbIndex.Name = idxLoopIdxs.Name
                dbIndex.Fields = idxLoopIdxs.Fields
                dbIndex.Unique = idxLoopIdxs.Unique
                dbIndex.Primary = idxLoopIdxs.Primary

                tdfTempTable.Indexes.Append(dbIndex)
            Next
        End If

        strTempLabel = 60


        ' Conclui o TableDef e cria a tabela.
        pdbTo_db.TableDefs.Append(tdfTempTable)

        Mod_CopiaEstruturaTabela = True

        Exit Function

Falha:

        System.Windows.Forms.Application.UseWaitCursor = False
        Mod_CopiaEstruturaTabela = False

    End Function

    ''' <summary>
    ''' Names are inserted without brackets, so table and field names must not contain spaces or
    ''' reserved words.
    ''' </summary>
    Public Sub ModSub_DeletaCampo(ByVal pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String)

        'MODULO PARA DELETAR CAMPO AO BANCO DE DADOS

        pdbDatabase.Execute("ALTER TABLE " & pstrTableName & " DROP COLUMN " & pstrFieldName & ";")

    End Sub

    ''' <summary>
    ''' Opens a recordset only to inspect its Fields collection, so the table must exist. The field
    ''' name must match exactly.
    ''' </summary>
    Public Function MOD_FunBool_CampoExistente(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String) As Boolean

        Dim rstTabela As DAO.Recordset
        Dim intContador As Integer

        'Obtem aquela tabela
        rstTabela = pdbDatabase.OpenRecordset(pstrTableName)

        MOD_FunBool_CampoExistente = False

        'Entra no loop até encontrar o campo, ou chegar ao final
        For intContador = 0 To rstTabela.Fields.Count - 1

            'Verifica se o texto buscado corresponde ao procurado
            If rstTabela.Fields(intContador).Name = pstrFieldName Then

                'Caso positivo, muda a função para TRUE
                MOD_FunBool_CampoExistente = True

                'Sai do LOOP
                Exit For

            End If

        Next intContador

        rstTabela.Close()

    End Function

    ''' <summary>
    ''' Returns True when a row whose Mnemonico equals one of the given mnemonics has Escrita equal
    ''' to pintValorChecado. The table must have both Mnemonico and Escrita columns.
    ''' </summary>
    Public Function MOD_PrecisaAlterarValor(ByRef pdbDatabase As DAO.Database, ByVal pstrTableName As String, ByVal pstrFieldName As String, ByVal pstrRegDA1 As String, ByVal pstrRegDA2 As String, ByVal pstrRegMXS As String, ByVal pstrRegDA3 As String, ByVal pstrRegDA4 As String, ByVal pstrRegFILD As String, ByVal pstrRegERRD As String, ByVal pintValorChecado As Boolean) As Boolean
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Verifica se algum dos mnemônicos informados possui no
        '                 campo Escrita o valor a ser checado.
        'Parametros    ..: pdbDatabase = Banco de dados a ser manipulado
        '                 pstrTableName = Nome da Tabela a ser acessada
        '                 pstrFieldName = Nome do Campo a ser analizado
        '                 pstrRegDA1 = Mnemômico do data ADDRESS I
        '                 pstrRegDA2 = Mnemômico do data ADDRESS I2
        '                 pstrRegMXS = Mnemômico do MaXSPEED
        '                 pstrRegDA3 = Mnemômico do data ADDRESS II
        '                 pstrRegDA4 = Mnemômico do data ADDRESS III
        '                 pstrRegFILD = Mnemômico do PROGRAM FILE NUMBER
        '                 pstrRegERRD = Mnemômico do ERROMATIC FILE reading
        '                 pintValorChecado = Valo a ser checado se é diferente do que já consta
        '
        'Obs. de uso   ..: Função criada para alterar de forma automática o valor
        '                 de uma campo dentro de uma tabela de acordo com critérios
        '                 pré-estabelecidos, quando ele já possuir um valor "padrão"
        '                 e este não resolver para um determinado elemento depois
        '                 da atualização do rmt , mais um valor não cadastroado
        '                 no mesmo, necessitando de uma nova configuração.
        '-------------------------------------------------------------------------------

        Dim rstTabela As DAO.Recordset

        'Obtem aquela tabela
        rstTabela = pdbDatabase.OpenRecordset(pstrTableName)

        MOD_PrecisaAlterarValor = False

        'Pega o primeiro registro
        If Not rstTabela.EOF Then rstTabela.MoveFirst()

        If Not rstTabela.EOF Then

            Do While Not rstTabela.EOF

                If rstTabela.Fields("Mnemonico").Value = pstrRegDA1 _
                    Or rstTabela.Fields("Mnemonico").Value = pstrRegDA2 _
                    Or rstTabela.Fields("Mnemonico").Value = pstrRegDA2 _
                    Or rstTabela.Fields("Mnemonico").Value = pstrRegMXS _
                    Or rstTabela.Fields("Mnemonico").Value = pstrRegDA3 _
                    Or rstTabela.Fields("Mnemonico").Value = pstrRegDA4 _
                    Or rstTabela.Fields("Mnemonico").Value = pstrRegFILD _
                    Or rstTabela.Fields("Mnemonico").Value = pstrRegERRD Then

                    If rstTabela.Fields("Escrita").Value = pintValorChecado Then
                        MOD_PrecisaAlterarValor = True
                        Exit Do
                    End If
                End If

                rstTabela.MoveNext()
            Loop


        End If

        rstTabela.Close()

    End Function

    ''' <summary>
    ''' Returns the full path for the next backup of pstrFileName, using suffixes .B01 to .B20, with
    ''' at most 20 copies. It only picks and frees a name; the caller makes the copy. pstrPath must
    ''' end with a path separator because it is joined directly to the file name.
    ''' </summary>
    Public Function MDO_FunStr_GeraBackUpFile(ByVal pstrPath As String, ByVal pstrFileName As String) As String
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Criar novo arquivo de BackUp
        'Parametros    ..: **pstrPath: Caminho que será copiado o arquivo 
        '                 **pstrFileName: Nome atual do arquivo
        '
        'Obs. de uso   ..: **MDO_FunStr_GeraBackUpFile: Retorno com novo nome para o Backup
        '-------------------------------------------------------------------------------

        Dim i As Integer

        'Contador
        Dim j As Integer

        Dim intQtdVezes As Integer

        'Nome dos arquivos de configuração
        Dim strConfig_AND_Num As String
        Dim strConfig As String
        Dim strFileName As String

        'Quantidade máxima de Backup's
        intQtdVezes = 20

        'Cria nomes de arquivo do programa

        Do
            ' Probes .B01, .B02 and so on in order, stopping at the first slot Dir does not find
            ' or at slot 20. i starts at 0, so the first probe is .B01. For example, with cfg.B01
            ' to cfg.B04 present, the result is pstrPath & "cfg.B05". If .B20 is the first free
            ' slot, it is returned with no rotation.
            i = i + 1
            'Cria um string temporário
            strConfig_AND_Num = pstrFileName & ".B" & VB6.Format(i, "00")
            'Cria nome de arquivo para o caso
            strFileName = Dir(pstrPath & strConfig_AND_Num)
        Loop While StrComp(strFileName, strConfig_AND_Num, vbTextCompare) = 0 And i < intQtdVezes

        'Faz verificações para a criação dos arquivos de Back up
        If StrComp(strFileName, strConfig_AND_Num, vbTextCompare) = 0 And i = intQtdVezes Then

            ' All 20 slots are taken, so the oldest copy, .B01, is removed to make room.
            strConfig_AND_Num = pstrFileName & ".B" & "01"

            strConfig = pstrPath & strConfig_AND_Num

            strFileName = Dir(strConfig)

            If Len(strFileName) > 0 Then Kill(strConfig)
            'Altera arquivos para abrir no banco de dados os mais recentes primeiro
            If intQtdVezes > 1 Then
                For j = 2 To intQtdVezes
                    strConfig = pstrPath & pstrFileName & ".B" & VB6.Format(j - 1, "00")
                    Dim strConfig2 As String = pstrPath & pstrFileName & ".B" & VB6.Format(j, "00")


                    ' Renames run in ascending order so that each target name has just been
                    ' vacated. .B02 moves to .B01 after .B01 was deleted, then .B03 moves to .B02,
                    ' and so on. Running from the top down would fail, because each target would
                    ' still exist.
                    Call Rename(strConfig2, strConfig)

                Next j
                ' The freed top slot becomes the newest backup. After a rotation, .B01 is always
                ' the oldest copy and .B20 the newest.
                strConfig_AND_Num = pstrFileName & ".B" & VB6.Format(intQtdVezes, "00")
            End If

        End If

        MDO_FunStr_GeraBackUpFile = pstrPath & strConfig_AND_Num

    End Function

    ''' <summary>
    ''' Returns -1 when no row exists for the channel, or after showing a message on any error.
    ''' </summary>
    Public Function Mod_FunIntCanalDecimalCasas(ByVal pintCanal As Integer) As Integer
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Avaliar a quantidade de casas decimais do canal
        '-------------------------------------------------------------------------------


        Dim rstConfig As DAO.Recordset
        Dim strSQL As String = ""
        Dim intID As Integer = 0
        Dim strNomeEquip As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEquip)

        On Error GoTo Erro

        'Sql para a chamada do Recordset do Banco de dados de Trabalho
        strSQL = "SELECT * FROM [" & strNomeEquip & "_Config] WHERE IndexCanal = " & pintCanal & ";"
        rstConfig = gdbTrab.OpenRecordset(strSQL, RecordsetTypeEnum.dbOpenDynaset)

        If rstConfig.EOF = False Then
            'Caso a Cláusula localize o elemento

            'Retornar casas decimais para aplicação no Grid
            Mod_FunIntCanalDecimalCasas = rstConfig.Fields("PDecimal").Value

        Else

            Mod_FunIntCanalDecimalCasas = -1

        End If

        'Fecha o Recordset
        rstConfig.Close()

        Exit Function

Erro:

        MsgBox(Err.Description, vbExclamation)
        Mod_FunIntCanalDecimalCasas = -1
        Exit Function

    End Function

    ''' <summary>
    ''' The column read is "CondAlarme" plus the language suffix. Returns an empty string when the
    ''' index has no row.
    ''' </summary>
    Public Function Mod_FunstrGetAlarme(ByVal pintIndex As Integer) As String
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Achar o descritivo da condição de alarme no idioma atual
        'Parametros    ..: pintIndex = Índice da condição de alarme
        'Obs. de uso   ..: Retorno string com o descritivo.
        '-------------------------------------------------------------------------------

        Dim rstAlarme As DAO.Recordset
        Dim strCOL_Name As String
        Dim strSqlExpression As String = ""

        '   VERIFICAÇÃO DO SUFIX CORRETO DO IDIOMA
        strCOL_Name = GetStrings(392 + gintLanguage) 'Sufixo correto do idioma

        strSqlExpression = "SELECT * FROM [CAlarme] WHERE Index = " & pintIndex & "  "

        rstAlarme = gdbConst.OpenRecordset(strSqlExpression, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstAlarme.EOF Then
            'Caso a Cláusula localize o elemento
            Mod_FunstrGetAlarme = rstAlarme.Fields("CondAlarme" & strCOL_Name).Value
        Else
            Mod_FunstrGetAlarme = ""
        End If
        rstAlarme.Close()


    End Function

    ''' <summary>
    ''' Returns an empty string when the index has no row in Ponto_Decimal.
    ''' </summary>
    Public Function Mod_FunstrGetCasaDecimal(ByVal pintCasaDecimal As Integer) As String
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Achar o formato correspondente ao ponto decimal
        'Parametros    ..: pintCasaDecimal = Índice do ponto decimal
        'Obs. de uso   ..: Retorno string com o descritivo.
        '-------------------------------------------------------------------------------

        Dim rstCasaDecimal As DAO.Recordset
        Dim strSqlExpression As String = ""

        strSqlExpression = "SELECT * FROM [Ponto_Decimal] WHERE Index = " & pintCasaDecimal & "  "

        rstCasaDecimal = gdbConst.OpenRecordset(strSqlExpression, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstCasaDecimal.EOF Then
            'Caso a Cláusula localize o elemento
            Mod_FunstrGetCasaDecimal = rstCasaDecimal.Fields("Formato").Value
        Else
            Mod_FunstrGetCasaDecimal = ""
        End If
        rstCasaDecimal.Close()


    End Function

    ''' <summary>
    ''' The column read is "NomeSensor" plus the language suffix. Returns an empty string for an
    ''' unknown sensor code.
    ''' </summary>
    Public Function Mod_FunStrGetNameOfSensor(ByVal pintTypeOf As Integer) As String
        '-------------------------------------------------------------------------------
        'Finalidade    ..: Achar o nome do tipo de sensor no idioma atual
        'Parametros    ..: pintTypeOf = Código do tipo de sensor
        'Obs. de uso   ..: Retorno string com o descritivo.
        '-------------------------------------------------------------------------------

        Dim rstTipoSensor As DAO.Recordset
        Dim strCOL_Name As String
        Dim strSqlExpression As String = ""

        '   VERIFICAÇÃO DO SUFIX CORRETO DO IDIOMA
        strCOL_Name = GetStrings(392 + gintLanguage) 'Sufixo correto do idioma

        strSqlExpression = "SELECT * FROM [Equip_Detail] WHERE TipoSensor = " & pintTypeOf & "  "

        rstTipoSensor = gdbConst.OpenRecordset(strSqlExpression, RecordsetTypeEnum.dbOpenDynaset)

        If Not rstTipoSensor.EOF Then
            'Caso a Cláusula localize o elemento
            Mod_FunStrGetNameOfSensor = rstTipoSensor.Fields("NomeSensor" & strCOL_Name).Value
        Else
            Mod_FunStrGetNameOfSensor = ""
        End If
        rstTipoSensor.Close()

    End Function

    Public Sub Mod_Sub_AtualizaDataBaseConfig()

        Dim rst_Config As DAO.Recordset
        Dim rst_Alarme As DAO.Recordset
        Dim intID As Integer = 0
        Dim strNomeEquip As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEquip)

        rst_Config = gdbTrab.OpenRecordset(strNomeEquip & "_Config", RecordsetTypeEnum.dbOpenDynaset)

        If rst_Config.EOF = False Then
            Do Until rst_Config.EOF
                'Entra no processamento das alterações para salvar emAccess
                rst_Config.Edit()

                ' IndexCanal of every row is used as the index into gStrParamCanal. The array must
                ' already be sized for this equipment by Mod_Sub_AtualizarArrayConfigAlarm, or a
                ' channel beyond the bound raises an error. This writes the in-memory values over
                ' the table, the reverse of Mod_Sub_AtualizarArrayConfigAlarm.
                rst_Config.Fields("TipoSensor").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).TipoSensor
                rst_Config.Fields("Offset").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Offset
                rst_Config.Fields("PDecimal").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).PDecimal
                rst_Config.Fields("Ind_Min").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).IndicMin
                rst_Config.Fields("Ind_Max").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).IndicMax
                rst_Config.Fields("Alarme_1").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Alarme_1
                rst_Config.Fields("Alarme_2").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Alarme_2
                rst_Config.Fields("Tipo_Retrans_PV").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tipo_Retrans_PV
                rst_Config.Fields("Tipo_Retrans_LHigh").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tipo_Retrans_LHigh
                rst_Config.Fields("Tipo_Retrans_LLow").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tipo_Retrans_LLow
                rst_Config.Fields("Retrans_AutoOuLocal").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Retrans_AutoOuLocal
                rst_Config.Fields("Config_Modo_Reles").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Modo_Rele
                rst_Config.Fields("Tempo_Varredura").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tempo_Varredura
                rst_Config.Fields("Canal_Inicial").Value = gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Canal_Inicial

                rst_Config.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                rst_Config.MoveNext()

            Loop

        End If

        rst_Config.Close()


        rst_Alarme = gdbTrab.OpenRecordset(strNomeEquip & "_Alarm", RecordsetTypeEnum.dbOpenDynaset)

        If rst_Alarme.EOF = False Then
            Do Until rst_Alarme.EOF
                'Entra no processamento das alterações para salvar em Access
                rst_Alarme.Edit()

                ' Each alarm row is read from gStrParamAlarm by its (IndexCanal, Alarme) pair, so
                ' both must be within the array bounds.
                rst_Alarme.Fields("Histerese").Value = gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).Histerese
                rst_Alarme.Fields("Cond_Alarme").Value = gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).CondAlarme
                rst_Alarme.Fields("Espera").Value = gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).Espera
                rst_Alarme.Fields("SetPoint").Value = gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).SetPoint
                rst_Alarme.Update(DAO.UpdateTypeEnum.dbUpdateRegular, False)

                rst_Alarme.MoveNext()


            Loop

        End If

        rst_Alarme.Close()


        'VERIFICACAO DA FUNCAO FECHAR LOCAL SEM SALVAR DO MDIFORM
        If (gobjFileStatus.FileOpened = True) Or (gobjFileStatus.FileSaved = True) Then
            frmMain.Sub_IndicarMudanca(True)
        End If

    End Sub

    Public Sub Mod_Sub_AtualizarArrayConfigAlarm()

        Dim rst_Config As DAO.Recordset
        Dim rst_Alarme As DAO.Recordset
        Dim intID As Integer = 0
        Dim strNomeEquip As String = ""

        Call Mod_Comm.Sub_GetIDandNomeEqui(intID, strNomeEquip)

        'Script abaixo é uma gambiarra Metálica
        'Alterando o arry, pois não pode passar parametro de tipo variável dentro dele,
        'funciona em algumas versões de VS.NET e em outras estoura o limite

        Select Case intID
            ' Array bounds are fixed per equipment ID. IDs 5 and 2 get channel indexes 0 to 16,
            ' and IDs 1 and 6 get 0 to 10, each with alarm indexes 0 to 2. IndexCanal and Alarme
            ' values from the tables are used directly as indexes, so they must fall within these
            ' ranges. Any other ID keeps the arrays as they were. ReDim without Preserve clears
            ' every element.
            Case 5
                ReDim gStrParamCanal(16)
                ReDim gStrParamAlarm(16, 2)
            Case 2
                ReDim gStrParamCanal(16)
                ReDim gStrParamAlarm(16, 2)
            Case 1
                ReDim gStrParamCanal(10)
                ReDim gStrParamAlarm(10, 2)
            Case 6
                ReDim gStrParamCanal(10)
                ReDim gStrParamAlarm(10, 2)
        End Select

        ' The arrays are reloaded from Trab only when gintFlagControl is 1. Otherwise, for the
        ' listed IDs, they stay as just cleared by the ReDim above.
        If gintFlagControl = 1 Then

            rst_Config = gdbTrab.OpenRecordset(strNomeEquip & "_Config", RecordsetTypeEnum.dbOpenDynaset)

            If rst_Config.EOF = False Then
                Do Until rst_Config.EOF
                    ' DoEvents lets other UI events run in the middle of the loop, so handlers can
                    ' see gStrParamCanal only partly loaded.
                    Application.DoEvents()

                    ' Null columns are skipped, so the element keeps its value from the ReDim
                    ' instead of failing on the assignment.
                    If Not IsDBNull(rst_Config.Fields("TipoSensor").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).TipoSensor = rst_Config.Fields("TipoSensor").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Offset").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Offset = rst_Config.Fields("Offset").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("PDecimal").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).PDecimal = rst_Config.Fields("PDecimal").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Ind_Min").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).IndicMin = rst_Config.Fields("Ind_Min").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Ind_Max").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).IndicMax = rst_Config.Fields("Ind_Max").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Alarme_1").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Alarme_1 = rst_Config.Fields("Alarme_1").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Alarme_2").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Alarme_2 = rst_Config.Fields("Alarme_2").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Tipo_Retrans_PV").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tipo_Retrans_PV = rst_Config.Fields("Tipo_Retrans_PV").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Tipo_Retrans_LHigh").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tipo_Retrans_LHigh = rst_Config.Fields("Tipo_Retrans_LHigh").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Tipo_Retrans_LLow").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tipo_Retrans_LLow = rst_Config.Fields("Tipo_Retrans_LLow").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Retrans_AutoOuLocal").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Retrans_AutoOuLocal = rst_Config.Fields("Retrans_AutoOuLocal").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Config_Modo_Reles").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Modo_Rele = rst_Config.Fields("Config_Modo_Reles").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Canal_Inicial").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Canal_Inicial = rst_Config.Fields("Canal_Inicial").Value
                    End If

                    If Not IsDBNull(rst_Config.Fields("Tempo_Varredura").Value) Then
                        gStrParamCanal(rst_Config.Fields("IndexCanal").Value).Tempo_Varredura = rst_Config.Fields("Tempo_Varredura").Value
                    End If


                    rst_Config.MoveNext()
                Loop

            End If

            rst_Config.Close()

            rst_Alarme = gdbTrab.OpenRecordset(strNomeEquip & "_Alarm", RecordsetTypeEnum.dbOpenDynaset)

            If rst_Alarme.EOF = False Then
                Do Until rst_Alarme.EOF

                    ' Alarm rows are addressed by the pair (IndexCanal, Alarme), so Alarme must be
                    ' 0, 1 or 2.
                    If Not IsDBNull(rst_Alarme.Fields("Histerese").Value) Then
                        gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).Histerese = rst_Alarme.Fields("Histerese").Value
                    End If

                    If Not IsDBNull(rst_Alarme.Fields("Cond_Alarme").Value) Then
                        gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).CondAlarme = rst_Alarme.Fields("Cond_Alarme").Value
                    End If

                    If Not IsDBNull(rst_Alarme.Fields("Espera").Value) Then
                        gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).Espera = rst_Alarme.Fields("Espera").Value
                    End If

                    If Not IsDBNull(rst_Alarme.Fields("SetPoint").Value) Then
                        gStrParamAlarm(rst_Alarme.Fields("IndexCanal").Value, rst_Alarme.Fields("Alarme").Value).SetPoint = rst_Alarme.Fields("SetPoint").Value
                    End If


                    rst_Alarme.MoveNext()


                Loop

            End If

            rst_Alarme.Close()

        End If

    End Sub

    ''' <summary>
    ''' Runs pstrSQL against the Jet database at pstrDBPath and returns column "Valor" of the first
    ''' row. It returns -1 when that value is null, and also on any error, including an empty
    ''' result, since reading Item with no current row throws. A stored -1 cannot be told apart from
    ''' these cases.
    ''' </summary>
    Public Function MDBFunSng_GetValueFromConfig(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String) As Single
        Dim objConnection As New OleDb.OleDbConnection
        Dim objCmd As New OleDb.OleDbCommand

        Try

            'Well, I'm going to access a database!
            '(using OLE DB and MS JET)

            'Format a connection string

            objConnection.ConnectionString _
                = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath

            Dim objReader As System.Data.OleDb.OleDbDataReader
            Dim ConnectionState As ConnectionState = objConnection.State

            'Here, previous state IS BETWEEN ConnectionState.Closed AND ConnectionState.Open
            If objConnection.State = ConnectionState.Closed Then
                objConnection.Open()
            End If

            'Now, let's again check the state
            'Here, previous state IS ConnectionState.Open

            objCmd.Connection = objConnection
            objCmd.CommandText = pstrSQL

            objReader = objCmd.ExecuteReader

            With objReader

                .Read()
                If Not IsDBNull(objReader.Item("Valor")) Then
                    MDBFunSng_GetValueFromConfig = objReader.Item("Valor")
                Else
                    MDBFunSng_GetValueFromConfig = -1
                End If

                'Baba, let me make my best to close this connection
                .Close()

            End With

            'Função para dispor objeto OleDbCommand
            objCmd.Dispose()

            'Me tira de perto, FECHA ESSA CONEXÃO
            objConnection.Close()

            'Dispõe objeto OleDbConnection
            objConnection.Dispose()

        Catch ex As Exception

            MDBFunSng_GetValueFromConfig = -1
            'Baba, let make my best to close this connection
            If objConnection.State = ConnectionState.Open Then
                objConnection.Close()
            End If

        End Try
    End Function

    ''' <summary>
    ''' Same as MDBFunSng_GetValueFromConfig, but returns the value of "Valor" as Object, with no
    ''' conversion to Single.
    ''' </summary>
    Public Function MDBFunObj_GetValueFromMBTable(ByVal pstrDBPath As String, ByVal pstrSQL As String, ByVal pstrField As String) As Object

        Try

            'Well, I'm going to access a database!
            '(using OLE DB and MS JET)

            Dim objConnection As New OleDb.OleDbConnection
            Dim objCmd As New OleDb.OleDbCommand

            'Format a connection string
            objConnection.ConnectionString _
                = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source = " & pstrDBPath

            Dim objReader As System.Data.OleDb.OleDbDataReader
            Dim ConnectionState As ConnectionState = objConnection.State

            'Here, previous state IS BETWEEN ConnectionState.Closed AND ConnectionState.Open
            If objConnection.State = ConnectionState.Closed Then objConnection.Open()

            'Now, let's again check the state
            'Here, previous state IS ConnectionState.Open

            objCmd.Connection = objConnection
            objCmd.CommandText = pstrSQL

            objReader = objCmd.ExecuteReader

            With objReader
                .Read()
                If Not IsDBNull(objReader.Item("Valor")) Then
                    MDBFunObj_GetValueFromMBTable = objReader.Item("Valor")
                Else
                    MDBFunObj_GetValueFromMBTable = -1
                End If

                'Baba, let me make my best to close this connection
                .Close()

            End With
            'Função para dispor objeto OleDbCommand
            objCmd.Dispose()

            'Me tira de perto, FECHA ESSA CONEXÃO
            objConnection.Dispose()

        Catch ex As Exception

            MDBFunObj_GetValueFromMBTable = -1

        End Try

    End Function


End Module
