' Reads the application's INI settings file line by line and applies each recognised key to shared
' form-level state: connection type, serial port, command timeout and retry count, database path,
' the network module's address, the monitoring period that drives tmrOnLineComm, and up to four
' recent history file entries. Sub_INISave(1) is called when the file isn't found before reading,
' and again after any exception. After parsing, a second pass checks whether each history entry's
' file exists. It numbers and shows those that do, hides the rest, and shifts later entries up
' over missing ones. Order within the file matters: a history caption is built when its Name key
' is read, from whatever Path value that slot already holds.
Imports DevExpress.Data
Imports System.Threading
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.LookAndFeel
Imports System.Data.SqlClient
Imports System.Runtime.CompilerServices
Imports Microsoft.VisualBasic.Compatibility
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The text left of the first "=" is trimmed and matched against the Case labels. Lines without
    ''' "=" and unknown keys are skipped. Keys absent from the file leave the matching globals with
    ''' whatever value they already hold.
    ''' </summary>
    Sub Sub_INISetup()
        '-----------------------------------------------
        'OBJETIVO   :   Lê o arquivo .ini para obter os seguintes parâmetros:
        '               Tipo de conexão e número da porta de comunicação
        '               Tempo de espera dos comandos
        '               Número de tentativas de um comando
        '               Nome e caminho definido do banco de dados "ADLog.mdb"
        '               Endereçamento IP do módulo EN
        '               Período de monitoração e histórico de arquivos
        '-----------------------------------------------

        Dim i As Short
        Dim lngTam As Short
        Dim strLine As String
        Dim strDirQueryString As String
        ' Holds either Val's numeric result or trimmed text, depending on the key, and is
        ' converted when assigned to each global.
        Dim varValue As Object
        Dim strText As String
        Dim intIndexPath As Integer
        Dim intCont As Integer
        Dim bEmpty As Boolean
        Dim intArr() As Integer

        Try

            strLine = ""

            ' Dir returns an empty string when no file matches. StrComp with compare mode 1
            ' compares as text, ignoring case, so a file found under different casing still counts
            ' as present.
            strDirQueryString = Dir(gstrAppPath & gcstINIAppName & ".INI", vbNormal)
            If StrComp(strDirQueryString, gcstINIAppName & ".INI", 1) <> 0 Then
                ' Reached only when the file was not found, and always before the file is opened
                ' for reading.
                Sub_INISave(1)
            End If

            ' FreeFile supplies an unused file number, kept in i so that both the normal path and
            ' the Catch block can close the same file.
            i = FreeFile()
            FileOpen(i, gstrAppPath & gcstINIAppName & ".INI", OpenMode.Input)
            Do While Not EOF(i)
                strLine = LineInput(i)
                ' Only the first "=" splits key from value, so a value may itself contain "=".
                lngTam = InStr(1, strLine, "=", CompareMethod.Binary)
                If lngTam <> 0 Then
                    ' The key is trimmed, so "Port = 2" and "Port=2" reach the same Case.
                    strText = Trim(Microsoft.VisualBasic.Left(strLine, lngTam - 1))
                    Select Case strText
                        Case "Connection Type"
                            ' Val reads only the leading numeric part and returns 0 when there is
                            ' none: "2abc" gives 2, while "abc" or a blank value gives 0, which
                            ' falls back to type 1 below.
                            varValue = Val(Trim(Mid(strLine, lngTam + 1)))
                            ' Only values strictly between 0 and 3 are kept; anything else,
                            ' including 0 from unparsable text, resets the type to 1.
                            If varValue > 0 And varValue < 3 Then
                                gbytTipoConexao = varValue
                            Else
                                gbytTipoConexao = 1
                            End If
                        Case "Port"
                            varValue = Val(Trim(Mid(strLine, lngTam + 1)))
                            ' Unlike Connection Type there is no fallback here: a value outside
                            ' the range 1 to 3 leaves gstrNumPortaCom as it was before the read.
                            If varValue > 0 And varValue < 4 Then
                                gstrNumPortaCom = varValue
                            End If
                        Case "Time Out User"
                            varValue = Val(Trim(Mid(strLine, lngTam + 1)))
                            glngTimeOutUser = varValue
                            ' Zero, which Val also returns for blank or non-numeric text, is
                            ' replaced by a default of 3000.
                            If glngTimeOutUser = 0 Then
                                glngTimeOutUser = 3000
                            End If
                        Case "Times of Retry"
                            varValue = Val(Trim(Mid(strLine, lngTam + 1)))
                            gbytNumRetrans = varValue
                            ' Same rule as the timeout: a zero or unparsable retry count becomes
                            ' 3.
                            If gbytNumRetrans = 0 Then
                                gbytNumRetrans = 3
                            End If
                        Case "ADLog.mdb File Path"
                            ' Stored as trimmed text, with no check that the path exists.
                            varValue = Trim(Mid(strLine, lngTam + 1))
                            strADLogDBPath = varValue
                        Case "EN IP"
                            ' The length is used as a condition, so any non-blank value counts as
                            ' true. A blank EN IP leaves the socket's host and port untouched.
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrENIP = Mid(strLine, lngTam + 1)
                                gstrENIP = Trim(gstrENIP)
                                'Sair do compilador para incluir o endereço IP para conexão em tempo de execução
                                WskLANNETOR.RemoteHost = gstrENIP
                                ' The port is fixed at 502 whatever the file says; only the host
                                ' comes from the INI.
                                gintENPort = 502
                                WskLANNETOR.RemotePort = gintENPort
                                'Sair do compilador para incluir o endereço IP para conexão em tempo de execução
                            End If
                        Case "RTS CTS TimeOut"
                            glngRTSCTSTimerOut = Trim(Mid((strLine), lngTam + 1))
                        Case "Monitor Period"
                            ' The text is converted implicitly for both comparisons. Values from
                            ' 0.01 to 10 are stored; others leave the previous period in place.
                            If Trim(Mid(strLine, lngTam + 1)) >= 0.01 And Trim(Mid(strLine, lngTam + 1)) <= 10 Then
                                gsngMonitorPeriod = Trim(Mid((strLine), lngTam + 1))
                            End If
                            ' The period is then clamped to 0.1 to 5 seconds, whether it was just
                            ' read or kept from before. For example, "0.05" passes the first
                            ' check, is raised to 0.1 and gives a 100 ms interval, while "8" is
                            ' cut to 5 and gives 5000 ms.
                            If gsngMonitorPeriod < 0.1 Then
                                gsngMonitorPeriod = 0.1
                            ElseIf gsngMonitorPeriod > 5 Then
                                gsngMonitorPeriod = 5
                            End If
                            With tmrOnLineComm
                                .Interval = gsngMonitorPeriod * 1000
                                ' The timer is configured but left stopped here.
                                .Enabled = False
                            End With
                        ' A blank value does not clear the slot's path; the slot keeps whatever it
                        ' held. Slots 1 to 3 below follow the same rules as slot 0.
                        Case "File History Path 0"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrFileHistoryPath(0) = Trim(Mid(strLine, lngTam + 1))
                            End If
                        Case "File History Name 0"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                ' The caption is built at this point from this Name and the Path
                                ' read so far for slot 0. A Path line placed after its Name line
                                ' is therefore missing from the menu text, though the tooltip set
                                ' in the second pass uses the full path.
                                gstrFileHistoryName(0) = Trim(Mid(strLine, lngTam + 1))
                                If Len(gstrFileHistoryPath(0) & gstrFileHistoryName(0)) <> 0 Then ' the path part is empty where paths have no \ (Mono)
                                    If Len(gstrFileHistoryPath(0) & gstrFileHistoryName(0)) <= 23 Then
                                        mnuHistoryFilePath0.Text = gstrFileHistoryPath(0) & gstrFileHistoryName(0)
                                    Else
                                        ' Captions longer than 23 characters become the first 3
                                        ' characters of the path, then "...", then the last 20
                                        ' characters of path plus name. For example,
                                        ' "C:\Data\Logs\" with "history.txt" (24 characters) shows
                                        ' as "C:\...ata\Logs\history.txt".
                                        mnuHistoryFilePath0.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(0), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(0) & gstrFileHistoryName(0)), 20)
                                    End If
                                    mnuHistoryFilePath0.Visible = True
                                End If
                            End If
                        Case "File History Path 1"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrFileHistoryPath(1) = Trim(Mid(strLine, lngTam + 1))
                            End If
                        Case "File History Name 1"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrFileHistoryName(1) = Trim(Mid(strLine, lngTam + 1))
                                If Len(gstrFileHistoryPath(1) & gstrFileHistoryName(1)) <> 0 Then
                                    If Len(gstrFileHistoryPath(1) & gstrFileHistoryName(1)) <= 23 Then
                                        mnuHistoryFilePath1.Text = gstrFileHistoryPath(1) & gstrFileHistoryName(1)
                                    Else
                                        mnuHistoryFilePath1.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(1), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(1) & gstrFileHistoryName(1)), 20)
                                    End If
                                    mnuHistoryFilePath1.Visible = True
                                End If
                            End If
                        Case "File History Path 2"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrFileHistoryPath(2) = Trim(Mid(strLine, lngTam + 1))
                            End If
                        Case "File History Name 2"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrFileHistoryName(2) = Trim(Mid(strLine, lngTam + 1))
                                If Len(gstrFileHistoryPath(2) & gstrFileHistoryName(2)) <> 0 Then
                                    If Len(gstrFileHistoryPath(2) & gstrFileHistoryName(2)) <= 23 Then
                                        mnuHistoryFilePath2.Text = gstrFileHistoryPath(2) & gstrFileHistoryName(2)
                                    Else
                                        mnuHistoryFilePath2.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(2), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(2) & gstrFileHistoryName(2)), 20)
                                    End If
                                    mnuHistoryFilePath2.Visible = True
                                End If
                            End If
                        Case "File History Path 3"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrFileHistoryPath(3) = Trim(Mid(strLine, lngTam + 1))
                            End If
                        Case "File History Name 3"
                            If Len(Trim(Mid(strLine, lngTam + 1))) Then
                                gstrFileHistoryName(3) = Trim(Mid(strLine, lngTam + 1))
                                If Len(gstrFileHistoryPath(3) & gstrFileHistoryName(3)) <> 0 Then
                                    If Len(gstrFileHistoryPath(3) & gstrFileHistoryName(3)) <= 23 Then
                                        mnuHistoryFilePath3.Text = gstrFileHistoryPath(3) & gstrFileHistoryName(3)
                                    Else
                                        mnuHistoryFilePath3.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(3), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(3) & gstrFileHistoryName(3)), 20)
                                    End If
                                    mnuHistoryFilePath3.Visible = True
                                End If
                            End If
                    End Select
                End If
            Loop
            intIndexPath = 0
            intCont = 0
            bEmpty = False

            ' Second pass: list only entries whose file exists, numbered by slot, and close the
            ' gaps left by missing ones.
            For intIndexPath = 0 To 3
                ' An entry is listed only when its path plus name is non-empty and Dir finds the
                ' file. And does not short-circuit, so Dir is evaluated even when the combination
                ' is empty.
                If Len(gstrFileHistoryPath(intIndexPath) & gstrFileHistoryName(intIndexPath)) > 0 And Not Dir(gstrFileHistoryPath(intIndexPath) & gstrFileHistoryName(intIndexPath), vbNormal) = "" Then
                    Select Case intIndexPath
                        Case 0
                            ' The slot number plus one is prefixed to the caption built during
                            ' parsing, so an existing file in slot 0 reads "1. " followed by that
                            ' caption.
                            mnuHistoryFilePath0.Text = CStr(intIndexPath + 1) & ". " & mnuHistoryFilePath0.Text
                            mnuHistoryFilePath0.ToolTipText = gstrFileHistoryPath(intIndexPath) & gstrFileHistoryName(intIndexPath)
                            mnuHistoryFilePath0.Visible = True
                            ' The separator is shown whenever any entry is listed; this method
                            ' never hides it.
                            SepHistoryFilePath3.Visible = True
                        Case 1
                            mnuHistoryFilePath1.Text = CStr(intIndexPath + 1) & ". " & mnuHistoryFilePath1.Text
                            mnuHistoryFilePath1.ToolTipText = gstrFileHistoryPath(intIndexPath) & gstrFileHistoryName(intIndexPath)
                            mnuHistoryFilePath1.Visible = True
                            SepHistoryFilePath3.Visible = True
                        Case 2
                            mnuHistoryFilePath2.Text = CStr(intIndexPath + 1) & ". " & mnuHistoryFilePath2.Text
                            mnuHistoryFilePath2.ToolTipText = gstrFileHistoryPath(intIndexPath) & gstrFileHistoryName(intIndexPath)
                            mnuHistoryFilePath2.Visible = True
                            SepHistoryFilePath3.Visible = True
                        Case 3
                            mnuHistoryFilePath3.Text = CStr(intIndexPath + 1) & ". " & mnuHistoryFilePath3.Text
                            mnuHistoryFilePath3.ToolTipText = gstrFileHistoryPath(intIndexPath) & gstrFileHistoryName(intIndexPath)
                            mnuHistoryFilePath3.Visible = True
                            SepHistoryFilePath3.Visible = True
                    End Select
                Else
                    ' Missing or empty entries are hidden, and their captions and tooltips are
                    ' cleared.
                    Select Case intIndexPath
                        Case 0
                            mnuHistoryFilePath0.Visible = False
                            mnuHistoryFilePath0.ToolTipText = ""
                            mnuHistoryFilePath0.Text = ""
                        Case 1
                            mnuHistoryFilePath1.Visible = False
                            mnuHistoryFilePath1.ToolTipText = ""
                            mnuHistoryFilePath1.Text = ""
                        Case 2
                            mnuHistoryFilePath2.Visible = False
                            mnuHistoryFilePath2.ToolTipText = ""
                            mnuHistoryFilePath2.Text = ""
                        Case 3
                            mnuHistoryFilePath3.Visible = False
                            mnuHistoryFilePath3.ToolTipText = ""
                            mnuHistoryFilePath3.Text = ""
                    End Select

                    ' Verify if the remaining paths among the first three are empty
                    If intIndexPath < 3 Then
                        bEmpty = False
                        ' bEmpty ends True only if every slot from the current one through slot 2
                        ' is empty. The first non-empty slot stops the scan with False, and that
                        ' slot may be the current missing entry itself. Slot 3 is not examined.
                        For intCont = intIndexPath To 2
                            If Len(gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)) = 0 Then
                                bEmpty = True
                            Else
                                bEmpty = False
                                Exit For
                            End If
                        Next

                        ' If one of the three first paths doesn't exists, so move up 
                        If bEmpty = False Then
                            ' Each later entry moves down one slot and its old slot is set to
                            ' Nothing. This overwrites the current entry, and slot 3 always ends
                            ' empty after a shift.
                            For intCont = intIndexPath To 2
                                gstrFileHistoryPath(intCont) = gstrFileHistoryPath(intCont + 1)
                                gstrFileHistoryName(intCont) = gstrFileHistoryName(intCont + 1)
                                gstrFileHistoryPath(intCont + 1) = Nothing
                                gstrFileHistoryName(intCont + 1) = Nothing

                                ' Captions of moved entries are rebuilt without a number prefix;
                                ' the prefix is added when the slot is examined again. A pair set
                                ' to Nothing has length 0, so it yields an empty caption.
                                If Len(gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)) <= 23 Then
                                    Select Case intCont
                                        Case 0
                                            mnuHistoryFilePath0.Text = gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)
                                        Case 1
                                            mnuHistoryFilePath1.Text = gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)
                                        Case 2
                                            mnuHistoryFilePath2.Text = gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)
                                        Case 3
                                            mnuHistoryFilePath3.Text = gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)
                                    End Select
                                Else
                                    Select Case intCont
                                        Case 0
                                            mnuHistoryFilePath0.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(intCont), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)), 20)
                                        Case 1
                                            mnuHistoryFilePath1.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(intCont), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)), 20)
                                        Case 2
                                            mnuHistoryFilePath2.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(intCont), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)), 20)
                                        Case 3
                                            mnuHistoryFilePath3.Text = Microsoft.VisualBasic.Left(gstrFileHistoryPath(intCont), 3) & "..." & Microsoft.VisualBasic.Right((gstrFileHistoryPath(intCont) & gstrFileHistoryName(intCont)), 20)
                                    End Select
                                End If
                            Next
                            If intIndexPath < 3 Then
                                ' Stepping the counter back makes Next return to the same slot,
                                ' now holding the moved entry. This repeats until the slot holds
                                ' an existing file or slots up to 2 are empty. For example, with a
                                ' missing A in slot 0 and an existing B in slot 1, A is hidden and
                                ' B moves to slot 0. B is then shown as "1. " plus its caption,
                                ' and slots 1 to 3 end hidden.
                                intIndexPath -= 1
                            End If
                        End If
                    End If
                End If

            Next

            ' FileClose takes file numbers as an array, so the single number in i is wrapped in a
            ' one-element array.
            ReDim intArr(0)
            intArr(0) = i
            FileClose(intArr)

        Catch E As Exception
            ReDim intArr(0)
            intArr(0) = i
            FileClose(intArr)

            ' After any failure during reading, the file is closed and Sub_INISave(1) is called.
            ' Values applied before the failure stay in effect.
            Sub_INISave(1)


        End Try
    End Sub


End Class
