' General ids, globals and structures that the program names but no piece of Mod_General declares.
Partial Module Mod_General

    ' Linguagem ids of the messages frmXM152_Calibracao shows; its sibling screens show 102/103/104 at the same places.
    Public Enum GetStringsIni
        TIME_OUT_EQUIP = 102
        INFO_TITLE = 103
        xA0_ERROR_CODE = 104
    End Enum

    ' Title of frmDL200_Comm's error boxes (Linguagem id 103).
    Public Const DEF_103_LCL_ERROR_TITLE As Integer = 103

    ' Title of frmI210_Config's error box; empty gives the program's title, as gcstPrgExcp does.
    Public gstrDLGware As String = String.Empty

    ' Terminal model checked by Mod_I200 (11 = new I80); nothing sets it.
    Public gintTipoTerminal As Integer

    ' Alarm tab selected on frmConfigDM310.
    Public intAlarmeSel As Short

    ' Equipamento ids frmGeneralCalibration reads channels for: 1 and 6 have 10 inputs, 5 has 16.
    Public Enum enumEquipamento
        eMCO2_GV50 = 1
        eMCOR_GR = 5
        eFI_Mult_AI = 6
    End Enum

    ' Grid funBlnUpdateCanais fills (fillDataGrid): 0 = PT100 channels, 1 = Cu10 channels.
    Public Enum eTypeColumns
        dtColumnsCalibration = 0
        dtColumnConf = 1
    End Enum

    ' One KM710 trend point as frmKM710Chart_teste records it.
    Public Structure typeInfoAlarmeTrendKM710
        Public Entrada As Integer
        Public Saida As Integer
    End Structure

    ' Running IndexTotal of the SD3000 trend table (frmSD3000_Chart).
    Public Structure typDataTabela
        Public CountIndexTotal As Integer
    End Structure

    Public gdataTabela As typDataTabela

End Module
