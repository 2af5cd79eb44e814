' Declares the shared communication settings, status flags and request codes, plus program-wide
' objects that other code reads and writes: a network stream, two status-bar labels and the
' command arrays gDwlStdModbus and gAsyncCmmdSend. No methods are declared, so all coordination
' happens through these public members. The state flags are single-bit masks that combine into one
' Integer. The async request codes are unique Integers in numeric blocks, one block per device
' family. The two arrays are Nothing until ReDim sizes them, and the label and stream references
' are Nothing until assigned, so setup must run before any element or member is used.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System
Imports System.Net.Dns
Imports System.Net.Sockets


Partial Module Mod_Comm

    'Declaração de variáveis internos do módulo
    Private Const READ_BUFFER_SIZE As Integer = 255
    ''' <summary>
    ''' Private, like READ_BUFFER_SIZE above it, so only code inside Mod_Comm can read this value;
    ''' the public constants below are visible to the whole program.
    ''' </summary>
    Private Const PORT_NUM As Integer = 6342

    ''' <summary>
    ''' Single bounds of the gcstMonPerSec range, with the minimum fifty times smaller than the
    ''' maximum (0.1 × 50 = 5). 0.1 has no exact binary Single form, so an equality test against
    ''' gcstMonPerSecMin can fail by rounding; compare with a tolerance or with &lt;= and &gt;=.
    ''' </summary>
    Public Const gcstMonPerSecMin As Single = 0.1
    Public Const gcstMonPerSecMax As Single = 5
    ''' <summary>
    ''' Parity texts in upper case; they match the Even and Odd member names of
    ''' System.IO.Ports.Parity only if case is ignored, so a case-sensitive parse of these strings
    ''' into that enum would fail.
    ''' </summary>
    Public Const gcstPar As String = "EVEN"
    Public Const gcstImpar As String = "ODD"

    ''' <summary>
    ''' Integer to match SerialPort.BaudRate, which is also Integer, so no conversion is needed when
    ''' this value is assigned there.
    ''' </summary>
    Public Const gcstDefaultBR As Integer = 9600

    ''' <summary>
    ''' The three timing values relate as follows: the close wait (30000) is three times the socket
    ''' timeout (10000), and the reconnect wait (2000) is one fifth of it. Keep that ordering if one
    ''' is changed, so a close never happens before a timeout can run out.
    ''' </summary>
    Public Const gcstTimeOutSocket As Integer = 10000
    Public Const gcstTimeCloseSocket As Integer = 30000
    Public Const gcstReconnectWaitTime As Integer = 2000

    ''' <summary>
    ''' Declared as Byte, so adding it to another Byte gives a Byte result, and a sum above 255
    ''' throws OverflowException while overflow checks are on. Adding it to an Integer widens the
    ''' result to Integer.
    ''' </summary>
    Public Const gcstModbusTCPHeaderSize As Byte = 6

    ''' <summary>
    ''' Public and shared by every caller. It starts at 0, and any code may overwrite it, so readers
    ''' always see the last write.
    ''' </summary>
    Public fillDataGrid As Integer
    Public sensorSignal As Integer 'Armazena qual o sinal do sensor, que está sendo lido

    'Status bar que apresenta a taxa de trasmissão e recepção
    Public gbarLbl_Rx As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' Both labels are Nothing until a form assigns them; setting Text on either before that throws
    ''' NullReferenceException.
    ''' </summary>
    Public gbarLbl_Tx As System.Windows.Forms.ToolStripStatusLabel

    'Monitoramento
    Public Const gintTypeOfCompilation As Integer = 2
    ''' <summary>
    ''' Const values are copied into each place that reads them at compile time, so changing either
    ''' one takes effect only after the code that reads them is rebuilt.
    ''' </summary>
    Public Const gstrBuild As String = "080218"

    ''' <summary>
    ''' A single program-wide instance; every module that touches it reads and writes the same data.
    ''' </summary>
    Public gtypCmdLook As cmdlook
    ''' <summary>
    ''' Also program-wide, so anything stored here stays visible to all callers until it is
    ''' overwritten.
    ''' </summary>
    Public gtypMonitTxError As typMonitTxError

    ''' <summary>
    ''' The sixteen state flags that follow are distinct powers of two (1, 2, 4 … 32768), so they
    ''' can be combined with Or and tested with And. For example, gcstOnlineState Or
    ''' gcstOLTrendState = 1 Or 4 = 5, and (5 And gcstOLTrendState) &lt;&gt; 0 is True while (5 And
    ''' gcstOLMonitoringState) = 0.
    ''' </summary>
    Public Const gcstOnlineState As Integer = &H1S
    Public Const gcstOLMonitoringState As Integer = &H2S
    Public Const gcstOLTrendState As Integer = &H4S
    Public Const gcstOLCalibration As Integer = &H8S
    ''' <summary>
    ''' &amp;H10S is 16, the fifth bit; each later flag doubles the one before it, so no two masks
    ''' share a bit.
    ''' </summary>
    Public Const gcstOLUpdateFormConfig As Integer = &H10S
    Public Const gcstOLUpdateStatusAlarm As Integer = &H20S
    Public Const gcstOLMonitoringCalibration As Integer = &H40S
    ''' <summary>
    ''' &amp;H80S = 128. The S suffix makes the literal a Short, which widens to Integer without
    ''' loss here because the value is positive.
    ''' </summary>
    Public Const gcstOLMonitAllKM710 As Integer = &H80S
    Public Const gcstOLXM101_Meter As Integer = &H100S
    Public Const gcstOLAnimation As Integer = &H200S
    Public Const gcstOLMonitAllSD3000 As Integer = &H400S
    ''' <summary>
    ''' &amp;H800S = 2048; even with Integer state holders, all sixteen flags together still fit
    ''' below 65536.
    ''' </summary>
    Public Const gcstOLMonitAllIM111 As Integer = &H800S
    Public Const gcstOLMonitAllXM112 As Integer = &H1000S
    Public Const gcstOLMonitAllI210 As Integer = &H2000S
    Public Const gcstOLMonitAllXJ102 As Integer = &H4000S
    ''' <summary>
    ''' This literal has no S suffix, so it is the Integer 32768. Written as &amp;H8000S it would be
    ''' the Short -32768, which sign-extends to &amp;HFFFF8000 as an Integer and would set many bits
    ''' at once, so And tests against it would match wrong states.
    ''' </summary>
    Public Const gcstOLMonitAllXM152 As Integer = &H8000

    ' Rede
    Public networkStream As NetworkStream 'NetworkStream para enviar e receber

    ' Declara a variável de controle de comando de download
    Public gDwlStdModbus() As cmdDwlModbus

    ' Rotina de Download/upload/monitorac/Trend ASYNC
    Public gAsyncCmmdSend() As gtypOnLineAsyncStructure
    ''' <summary>
    ''' First of the async request codes. Every code in this module has a different value, so a
    ''' stored code names exactly one request; a new code must take a value no other constant here
    ''' already uses, and it should sit in its device's block. This first, unlabelled block runs
    ''' from 1 to 157.
    ''' </summary>
    Public Const gcstAsyncOLSendMonitoring As Integer = 1
    Public Const gcstAsyncOLSendTrending As Integer = 2
    Public Const gcstAsyncOLDownloadOnline As Integer = 3
    Public Const gcstAsyncOLSendCmdTestComm As Integer = 4
    Public Const gcstAsyncOLSendDownladPSM750A As Integer = 5
    Public Const gcstAsyncOLSendAlterarSpPSM750A As Integer = 6
    Public Const gcstAsyncOLSendSenhaCalibPSM750 As Integer = 7
    Public Const gcstAsyncOLSendChangeAutManual As Integer = 8
    Public Const gcstAsyncOLSendPSM_Reles As Integer = 9
    Public Const gcstAsyncOLSendSPLocal_PSM750 As Integer = 10
    Public Const gcstAsyncOLSendUploadDM310 As Integer = 11
    Public Const gcstAsyncOLSendCmdCalibrarZeroAD As Integer = 12
    Public Const gcstAsyncOLSendCmdCalibrarSpanAD As Integer = 13
    Public Const gcstAsyncOLSendCmdCalibrarZeroAD1 As Integer = 14
    Public Const gcstAsyncOLSendCmdCalibrarSpanAD1 As Integer = 15
    Public Const gcstAsyncOLSendSenhaCalibDM310 As Integer = 16
    Public Const gcstAsyncOLSendCalibDM310Zero As Integer = 17
    Public Const gcstAsyncOLSendCalibDM310Span10V As Integer = 18
    ''' <summary>
    ''' The values 19, 21, 23 and 25 are skipped among the span codes (17, 18, 20, 22, 24, 26), so
    ''' none of those four numbers belongs to any constant.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibDM310Span176mV As Integer = 20
    Public Const gcstAsyncOLSendCalibDM310Span88mV As Integer = 22
    Public Const gcstAsyncOLSendCalibDM310Span44mV As Integer = 24
    Public Const gcstAsyncOLSendCalibDM310Span5V As Integer = 26
    ''' <summary>
    ''' 27 and 29 are used for the zero and span codes, and 28 and 30 are left out.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_350mV As Integer = 27
    Public Const gcstAsyncOLSendCalibDM310SpanPT100_350mV As Integer = 29
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA As Integer = 31
    Public Const gcstAsyncOLSendCalibDM310ZeroSaidaAnalogica As Integer = 32
    Public Const gcstAsyncOLSendCalibDM310SpanSAnaCorrente As Integer = 33
    Public Const gcstAsyncOLSendCalibDM310SpanSAnaTensao As Integer = 34
    ''' <summary>
    ''' 35 is skipped between 34 and 36.
    ''' </summary>
    Public Const gcstAsyncOLSendDM310TensaoRefAD As Integer = 36
    Public Const gcstAsyncOLSendCalibDM310Salvar As Integer = 37
    Public Const gcstAsyncOLSendCmdDM310ResetRele1 As Integer = 38
    Public Const gcstAsyncOLSendCmdDM310ResetRele2 As Integer = 39
    Public Const gcstAsyncOLSendCmdCalibrarZeroSAna As Integer = 40
    Public Const gcstAsyncOLSendCmdCalibrarSpanSAna As Integer = 41
    Public Const gcstAsyncOLSendCmdCalibrarLerSerial As Integer = 42
    Public Const gcstAsyncOLSendCmdCalibrarEscreverSerial As Integer = 43
    ''' <summary>
    ''' Channels 1 to 16 take consecutive codes 44 to 59, so the code for channel n is 43 + n; for
    ''' example, n = 16 gives 59.
    ''' </summary>
    Public Const gcstAsyncOLSendDM310CorrPT100mAC1 As Integer = 44
    Public Const gcstAsyncOLSendDM310CorrPT100mAC2 As Integer = 45
    Public Const gcstAsyncOLSendDM310CorrPT100mAC3 As Integer = 46
    Public Const gcstAsyncOLSendDM310CorrPT100mAC4 As Integer = 47
    Public Const gcstAsyncOLSendDM310CorrPT100mAC5 As Integer = 48
    Public Const gcstAsyncOLSendDM310CorrPT100mAC6 As Integer = 49
    Public Const gcstAsyncOLSendDM310CorrPT100mAC7 As Integer = 50
    Public Const gcstAsyncOLSendDM310CorrPT100mAC8 As Integer = 51
    Public Const gcstAsyncOLSendDM310CorrPT100mAC9 As Integer = 52
    Public Const gcstAsyncOLSendDM310CorrPT100mAC10 As Integer = 53
    Public Const gcstAsyncOLSendDM310CorrPT100mAC11 As Integer = 54
    Public Const gcstAsyncOLSendDM310CorrPT100mAC12 As Integer = 55
    Public Const gcstAsyncOLSendDM310CorrPT100mAC13 As Integer = 56
    Public Const gcstAsyncOLSendDM310CorrPT100mAC14 As Integer = 57
    Public Const gcstAsyncOLSendDM310CorrPT100mAC15 As Integer = 58
    Public Const gcstAsyncOLSendDM310CorrPT100mAC16 As Integer = 59
    ''' <summary>
    ''' 60 closes the run that channel 16 ends at 59, just before the next per-channel series
    ''' begins.
    ''' </summary>
    Public Const gcstAsyncOLSendDMFile As Integer = 60
    ''' <summary>
    ''' Per-channel span codes: the code for channel n is 60 + n, giving 61 for C1 through 76 for
    ''' C16.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C1 As Integer = 61	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C2 As Integer = 62	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C3 As Integer = 63	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C4 As Integer = 64	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C5 As Integer = 65	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C6 As Integer = 66	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C7 As Integer = 67	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C8 As Integer = 68	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C9 As Integer = 69	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C10 As Integer = 70	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C11 As Integer = 71	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C12 As Integer = 72	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C13 As Integer = 73	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C14 As Integer = 74	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C15 As Integer = 75	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanCorrente_20mA_C16 As Integer = 76	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310PT100Corrente_1 As Integer = 77	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_620mV As Integer = 78	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanPT100_620mV As Integer = 79	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_620mV_Linha As Integer = 80	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310SpanPT100_75mV_Linha As Integer = 81	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310PT100Temp As Integer = 82	'	Calibração	DM310
    ''' <summary>
    ''' 83 and 84 carry the same trailing note as the calibration codes around them, but the
    ''' constants are used by value only, so the note has no effect on the code.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdModbus03 As Integer = 83	'	Calibração	DM310
    Public Const gcstAsyncOLSendcmd11 As Integer = 84	'	Calibração	DM310
    Public Const gcstAsyncOLSendDM310TrocaSerial As Integer = 85	'		DM310
    ''' <summary>
    ''' The XM210 download and upload codes, 86 and 87, lie in this first block rather than in a
    ''' block of their own.
    ''' </summary>
    Public Const gcstAsyncOLDownloadOnlineXM210 As Integer = 86
    Public Const gcstAsyncOLSendUploadXM210 As Integer = 87	'	Calibração	XM210
    ''' <summary>
    ''' Per-channel zero current codes: the code for channel n is 87 + n, so C1 = 88 and C16 = 103.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C1 As Integer = 88
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C2 As Integer = 89
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C3 As Integer = 90
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C4 As Integer = 91
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C5 As Integer = 92
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C6 As Integer = 93
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C7 As Integer = 94
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C8 As Integer = 95
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C9 As Integer = 96
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C10 As Integer = 97
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C11 As Integer = 98
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C12 As Integer = 99
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C13 As Integer = 100
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C14 As Integer = 101
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C15 As Integer = 102
    Public Const gcstAsyncOLSendCalibDM310ZeroCorrente_20mA_C16 As Integer = 103
    ''' <summary>
    ''' Per-channel zero codes: the code for channel n is 103 + n, so C1 = 104 and C16 = 119.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C1 As Integer = 104	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C2 As Integer = 105	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C3 As Integer = 106	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C4 As Integer = 107	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C5 As Integer = 108	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C6 As Integer = 109	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C7 As Integer = 110	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C8 As Integer = 111	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C9 As Integer = 112	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C10 As Integer = 113	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C11 As Integer = 114	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C12 As Integer = 115	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C13 As Integer = 116	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C14 As Integer = 117	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C15 As Integer = 118	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_C16 As Integer = 119
    ''' <summary>
    ''' Line zero codes per channel: the code for channel n is 119 + n, so C1 = 120 and C16 = 135.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C1 As Integer = 120	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C2 As Integer = 121	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C3 As Integer = 122	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C4 As Integer = 123	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C5 As Integer = 124	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C6 As Integer = 125	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C7 As Integer = 126	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C8 As Integer = 127	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C9 As Integer = 128	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C10 As Integer = 129	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C11 As Integer = 130	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C12 As Integer = 131	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C13 As Integer = 132	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C14 As Integer = 133	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C15 As Integer = 134	'	Calibração	DM310
    Public Const gcstAsyncOLSendCalibDM310ZeroPT100_Linha_C16 As Integer = 135
    ''' <summary>
    ''' Per-channel codes again: the code for channel n is 135 + n, so C1 = 136 and C16 = 151.
    ''' Together, the five 16-channel series above fill 88 to 151 with no gaps.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C1 As Integer = 136
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C2 As Integer = 137
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C3 As Integer = 138
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C4 As Integer = 139
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C5 As Integer = 140
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C6 As Integer = 141
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C7 As Integer = 142
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C8 As Integer = 143
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C9 As Integer = 144
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C10 As Integer = 145
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C11 As Integer = 146
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C12 As Integer = 147
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C13 As Integer = 148
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C14 As Integer = 149
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C15 As Integer = 150
    Public Const gcstAsyncOLSendCalibX210CorrPT100_800_C16 As Integer = 151	'	Calibração	DM310
    ''' <summary>
    ''' 152 follows directly after the last per-channel code, 151.
    ''' </summary>
    Public Const gcstAsyncOLSendXM210LeituraPrmComm As Integer = 152
    Public Const gcstAsyncOLSendCmdForceRele1 As Integer = 153
    Public Const gcstAsyncOLSendCmdForceRele2 As Integer = 154
    ''' <summary>
    ''' 155 to 157 end the first block; no constant here takes a value from 158 to 199.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibDM310ZeroCu10 As Integer = 155
    Public Const gcstAsyncOLSendCalibDM310ZeroCu10_Linha As Integer = 156
    Public Const gcstAsyncOLSendCalibDM310SpanCu10 As Integer = 157
    ' KM710 - 200 até 299
    Public Const gcstAsyncOLDownloadOnlineKM710 As Integer = 200
    ''' <summary>
    ''' Continues the KM710 block, which starts at 200 with the download code and ends at 216; 217
    ''' to 299 are not taken.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadKM710 As Integer = 201
    Public Const gcstAsyncOLSendCmdAutoManualKM710 As Integer = 202
    Public Const gcstAsyncOLSendCmdSetResetKM710 As Integer = 203
    Public Const gcstAsyncOLSendSenhaCalibKM710 As Integer = 204
    Public Const gcstAsyncOLSendCalibKM710Salvar As Integer = 205
    Public Const gcstAsyncOLSendCalibKM710EntZeroV As Integer = 206
    Public Const gcstAsyncOLSendCalibKM710Span5V As Integer = 207
    Public Const gcstAsyncOLSendCalibKM710Span10V As Integer = 208
    Public Const gcstAsyncOLSendCalibKM710Span4mA As Integer = 209
    Public Const gcstAsyncOLSendCalibKM710Span20mA As Integer = 210
    Public Const gcstAsyncOLSendCalibKM7101mAEntCorrente As Integer = 211
    Public Const gcstAsyncOLSendCalibKM710SaidaV As Integer = 212
    Public Const gcstAsyncOLSendCalibKM710SaidaA As Integer = 213
    ''' <summary>
    ''' 214 is the KM710 serial change code. Each device family has its own serial change code (85,
    ''' 214, 317, 438, 506 and so on), so the code alone tells which device the request is for.
    ''' </summary>
    Public Const gcstAsyncOLSendKM710TrocaSerial As Integer = 214
    Public Const gcstAsyncOLSendCmdValorSaidaAna As Integer = 215
    Public Const gcstAsyncOLSendCalibKM710PrmDefault As Integer = 216
    ' XM101 - 301 até 399
    Public Const gcstAsyncOLDownloadOnlineXM101 As Integer = 301
    ''' <summary>
    ''' The XM101 block starts at 301 with the download code above and runs without gaps to 333; 300
    ''' is not used.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadXM101 As Integer = 302
    Public Const gcstAsyncOLSendCmdSetResetXM101 As Integer = 303
    Public Const gcstAsyncOLSendSenhaCalibXM101 As Integer = 304
    Public Const gcstAsyncOLSendCalibXM101Zero As Integer = 305
    Public Const gcstAsyncOLSendCalibXM101Span10V As Integer = 306
    Public Const gcstAsyncOLSendCalibXM101Span5V As Integer = 307
    Public Const gcstAsyncOLSendCalibXM101Span150mV As Integer = 308
    Public Const gcstAsyncOLSendCalibXM101Span75mV As Integer = 309
    Public Const gcstAsyncOLSendCalibXM101Span35mV As Integer = 310
    Public Const gcstAsyncOLSendCalibXM101SpanCorrente_20mA As Integer = 311
    ''' <summary>
    ''' The zero and span codes in this block are not grouped by kind, so finding the next free
    ''' XM101 code means looking at the highest value, 333, rather than at the neighbouring names.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibXM101ZeroPT100_C1 As Integer = 312
    Public Const gcstAsyncOLSendCalibXM101SpanPT100_75mV As Integer = 313
    Public Const gcstAsyncOLSendCalibXM101SpanPT100_35mV_Linha As Integer = 314
    Public Const gcstAsyncOLSendXM101CorrPT100mAC1 As Integer = 315
    Public Const gcstAsyncOLSendCalibXM101Salvar As Integer = 316
    Public Const gcstAsyncOLSendXM101TrocaSerial As Integer = 317
    Public Const gcstAsyncOLSendCalibXM101ZeroCurr20mA As Integer = 318
    Public Const gcstAsyncOLSendCalibXM101ZeroVcc As Integer = 319
    Public Const gcstAsyncOLSendCalibXM101ZeroCurr5Ac As Integer = 320
    Public Const gcstAsyncOLSendCalibXM101Span250Vcc As Integer = 321
    Public Const gcstAsyncOLSendCalibXM101Span250Vca As Integer = 322
    Public Const gcstAsyncOLSendCalibXM101ZeroPT100_Linha_C1 As Integer = 323
    Public Const gcstAsyncOLSendCalibXM101ZeroPT100_35mV_Linha As Integer = 324
    Public Const gcstAsyncOLSendCalibXM101ZeroVca As Integer = 325
    Public Const gcstAsyncOLSendXM101CorrPT100_800C As Integer = 326
    Public Const gcstAsyncOLSendCalibXM101Span5IAc As Integer = 327
    Public Const gcstAsyncOLSendCalibXM101SpanS1AnaTensao As Integer = 328
    Public Const gcstAsyncOLSendCalibXM101SpanS1AnaCorrente As Integer = 329
    Public Const gcstAsyncOLSendCalibXM101SpanS2AnaTensao As Integer = 330
    Public Const gcstAsyncOLSendCalibXM101SpanS2AnaCorrente As Integer = 331
    Public Const gcstAsyncOLSendCalibXM101PT100Temp As Integer = 332
    ''' <summary>
    ''' 333 is the last XM101 code; the next constant, gcstAsyncOLSendCmdTrocaDM310, jumps to 401.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdTrocaXM101 As Integer = 333
    ' DM310 - 401 até 441
    Public Const gcstAsyncOLSendCmdTrocaDM310 As Integer = 401
    ' I200 - 421 até 441
    Public Const gcstAsyncOLDownloadOnlineI200 As Integer = 421
    ''' <summary>
    ''' The I200 block uses consecutive values from 421, the download code above, up to 444.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadI200 As Integer = 422
    Public Const gcstAsyncOLSendCmdI200ResetRele1 As Integer = 423
    Public Const gcstAsyncOLSendCmdI200ResetRele2 As Integer = 424
    Public Const gcstAsyncOLSendSenhaCalibI200 As Integer = 425
    Public Const gcstAsyncOLSendCalibI200Salvar As Integer = 426
    Public Const gcstAsyncOLSendCalibI200Zero As Integer = 427
    Public Const gcstAsyncOLSendCalibI200ZeroCorrente_20mA As Integer = 428
    Public Const gcstAsyncOLSendCalibI200SpanCorrente_20mA As Integer = 429
    Public Const gcstAsyncOLSendCalibI200Span10V As Integer = 430
    Public Const gcstAsyncOLSendCalibI200Span5V As Integer = 431
    Public Const gcstAsyncOLSendCalibI200Span75mV As Integer = 432
    Public Const gcstAsyncOLSendCalibI200Span35mV As Integer = 433
    ''' <summary>
    ''' 434 is the only code in this block with a bipolar variant.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibI200Span75mV_Bipolar As Integer = 434
    Public Const gcstAsyncOLSendCalibI200ZeroPT100_C1 As Integer = 435
    Public Const gcstAsyncOLSendCalibI200ZeroPT100_Linha_C1 As Integer = 436
    Public Const gcstAsyncOLSendCalibI200SpanPT100_700C As Integer = 437
    Public Const gcstAsyncOLSendI200TrocaSerial As Integer = 438
    Public Const gcstAsyncOLSendCalibI200ZeroSaidaAnalogica As Integer = 439
    Public Const gcstAsyncOLSendCalibI200PT100Temp As Integer = 440
    Public Const gcstAsyncOLSendCalibI200SpanSAnaCorrente As Integer = 441
    Public Const gcstAsyncOLSendCalibI200ZeroSaidaAnatensao As Integer = 442
    Public Const gcstAsyncOLSendCalibI200SpanSAnaTensao As Integer = 443
    ''' <summary>
    ''' 444 ends the I200 codes; the next block starts at 501.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdLimpaTot As Integer = 444

    ' SD3000 - 501 até 601
    Public Const gcstAsyncOLDownloadOnlineSD3000 As Integer = 501
    ''' <summary>
    ''' The SD3000 block opens at 501 with the download code and runs without gaps to 522.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadSD3000 As Integer = 502
    Public Const gcstAsyncOLSendSD3000LeituraPrmComm As Integer = 503
    Public Const gcstAsyncOLSendSenhaCalibSD3000 As Integer = 504
    Public Const gcstAsyncOLSendCalibSD3000ZeroEscalaXS As Integer = 505
    Public Const gcstAsyncOLSendSD3000TrocaSerial As Integer = 506
    Public Const gcstAsyncOLSendCalibSD3000Salvar As Integer = 507
    Public Const gcstAsyncOLSendCalibSD3000SpanEscalaXS As Integer = 508
    Public Const gcstAsyncOLSendCalibSD3000ZeroEscalaRS As Integer = 509
    Public Const gcstAsyncOLSendCalibSD3000SpanEscalaRS As Integer = 510
    Public Const gcstAsyncOLSendCalibSD3000ZeroCurr20mA As Integer = 511
    Public Const gcstAsyncOLSendCalibSD3000SpanCurr20mA As Integer = 512
    Public Const gcstAsyncOLSendCalibSD3000ZeroAD1 As Integer = 513
    Public Const gcstAsyncOLSendCalibSD3000SpanAD1 As Integer = 514
    Public Const gcstAsyncOLSendCalibSD3000VC1DA As Integer = 515
    Public Const gcstAsyncOLSendCalibSD3000VC3DA As Integer = 516
    Public Const gcstAsyncOLSendCalibSD3000VC4DA As Integer = 517
    Public Const gcstAsyncOLSendCalibSD3000ZeroPT100 As Integer = 518
    Public Const gcstAsyncOLSendCalibSD3000SpanPT100 As Integer = 519
    Public Const gcstAsyncOLSendCalibSD3000SaidaCurr1 As Integer = 520
    Public Const gcstAsyncOLSendCalibSD3000SaidaCurr2 As Integer = 521
    ''' <summary>
    ''' 522 ends the first SD3000 run; no constant takes a value from 523 to 552.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibSD3000SenhaLibReg As Integer = 522
    ''' <summary>
    ''' The SD3000 relay and output commands resume at 553 and run without gaps to 566.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdSD3000ResetRele1 As Integer = 553
    Public Const gcstAsyncOLSendCmdSD3000ResetRele2 As Integer = 554
    Public Const gcstAsyncOLSendCmdSD3000ForceRele1 As Integer = 555
    Public Const gcstAsyncOLSendCmdSD3000ForceRele2 As Integer = 556
    Public Const gcstAsyncOLSendCalibSD3000DA2 As Integer = 557
    Public Const gcstAsyncOLSendCmdCTRL As Integer = 558
    Public Const gcstAsyncOLSendCmdDAs As Integer = 559
    Public Const gcstAsyncOLSendCalibSD3000Default As Integer = 560
    Public Const gcstAsyncOLSendCmdSD3000Meta As Integer = 561
    Public Const gcstAsyncOLSendCmdSD3000Canal1DA1 As Integer = 562
    Public Const gcstAsyncOLSendCmdSD3000Canal4DA1 As Integer = 563
    Public Const gcstAsyncOLSendCmdSD3000FiltDef As Integer = 564
    Public Const gcstAsyncOLSendCmdSD3000ErrDef As Integer = 565
    Public Const gcstAsyncOLSendCmdSD3000DA2 As Integer = 566

    ' SD3000 - Regras - 601 até 699
    Public Const gcstAsyncOLSendCmdIniciarRegra1 As Integer = 601
    ''' <summary>
    ''' SD3000 rule codes: start codes are 601 to 604 for rules 1 to 4, and the matching stop codes
    ''' are exactly 4 higher. For example, stopping rule 3 is 603 + 4 = 607.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdIniciarRegra2 As Integer = 602
    Public Const gcstAsyncOLSendCmdIniciarRegra3 As Integer = 603
    Public Const gcstAsyncOLSendCmdIniciarRegra4 As Integer = 604
    Public Const gcstAsyncOLSendCmdPararRegra1 As Integer = 605
    Public Const gcstAsyncOLSendCmdPararRegra2 As Integer = 606
    Public Const gcstAsyncOLSendCmdPararRegra3 As Integer = 607
    Public Const gcstAsyncOLSendCmdPararRegra4 As Integer = 608
    ''' <summary>
    ''' 609 to 618 follow directly after the eight rule start and stop codes, with no gaps.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdLerBat As Integer = 609
    Public Const gcstAsyncOLSendCmdLerRelogio As Integer = 610
    Public Const gcstAsyncOLSendCmdSyncRelogio As Integer = 611
    Public Const gcstAsyncOLSendCmdDwlRegras As Integer = 612
    Public Const gcstAsyncOLSendCmdUplRegras As Integer = 613
    Public Const gcstAsyncOLSendCmdLerMemoria As Integer = 614
    Public Const gcstAsyncOLSendCmdFormatarMem As Integer = 615
    ''' <summary>
    ''' 616 downloads one file and 618 downloads all files, with 617, the delete code, between them.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdBaixarArquivo As Integer = 616
    Public Const gcstAsyncOLSendCmdApagarArquivo As Integer = 617
    Public Const gcstAsyncOLSendCmdBaixarTodosArquivos As Integer = 618

    ' C200 - 701 até 799
    Public Const gcstAsyncOLDownloadOnlineC200 As Integer = 701
    ''' <summary>
    ''' The C200 block has only four codes, 701 to 704: download, upload and the two relay resets.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadC200 As Integer = 702
    Public Const gcstAsyncOLSendCmdC200ResetRele1 As Integer = 703
    Public Const gcstAsyncOLSendCmdC200ResetRele2 As Integer = 704

    ' IM111/XJ102 - 801 até 899
    Public Const gcstAsyncOLDownloadOnlineIM111 As Integer = 801
    ''' <summary>
    ''' The IM111 block runs from 801 to 818. The I210 block has the same layout, shifted by 500, so
    ''' each IM111 code plus 500 is the matching I210 code; for example, IM111 Span5V 810 becomes
    ''' I210 Span5V 1310.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadIM111 As Integer = 802
    Public Const gcstAsyncOLSendCmdIM111ResetRele1 As Integer = 803
    Public Const gcstAsyncOLSendCmdIM111ResetRele2 As Integer = 804
    Public Const gcstAsyncOLSendCalibIM111Zero As Integer = 805
    Public Const gcstAsyncOLSendCalibIM111Span10V As Integer = 806
    Public Const gcstAsyncOLSendCalibIM111Zero4mA As Integer = 807
    Public Const gcstAsyncOLSendSenhaCalibIM111 As Integer = 808
    Public Const gcstAsyncOLSendCalibIM111Salvar As Integer = 809
    Public Const gcstAsyncOLSendCalibIM111Span5V As Integer = 810
    Public Const gcstAsyncOLSendCalibIM111ZeroPT100 As Integer = 811
    Public Const gcstAsyncOLSendCalibIM111SpanPT100 As Integer = 812
    Public Const gcstAsyncOLSendCalibIM111Span100mV As Integer = 813
    Public Const gcstAsyncOLSendCalibIM111SpanCorrente_20mA As Integer = 814
    Public Const gcstAsyncOLSendIM111TrocaSerial As Integer = 815
    ''' <summary>
    ''' 816 is the single combined zero/span code for the analog current output in this block.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibIM111ZeroSpanSAnaCurr As Integer = 816
    Public Const gcstAsyncOLSendCalibIM111Default As Integer = 817
    Public Const gcstAsyncOLSendCalibIM111DefaultModbus As Integer = 818
    ' Stardard
    Public Const gcstAsyncOLExeCmdSave As Integer = 901
    ''' <summary>
    ''' The standard save and on/off-line commands, 901 and 902, are not tied to any one device
    ''' block.
    ''' </summary>
    Public Const gcstAsyncOLExeCmdOnOffLine As Integer = 902

    ' XM112 - 1201 até 1299
    Public Const gcstAsyncOLDownloadOnlineXM112 As Integer = 1201
    ''' <summary>
    ''' The XM112 block runs from 1201 to 1219; no constant takes a value from 903 to 1200. The
    ''' XJ102 block reuses this layout shifted by 300, so XM112 1201 to 1219 match XJ102 1501 to
    ''' 1519; for example, SpanPT100 1212 becomes 1512.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadXM112 As Integer = 1202
    Public Const gcstAsyncOLSendCmdXM112ResetRele1 As Integer = 1203
    Public Const gcstAsyncOLSendCmdXM112ForceRele1 As Integer = 1204
    Public Const gcstAsyncOLSendSenhaCalibXM112 As Integer = 1205
    Public Const gcstAsyncOLSendCalibXM112Salvar As Integer = 1206
    Public Const gcstAsyncOLSendCalibXM112Zero As Integer = 1207
    Public Const gcstAsyncOLSendCalibXM112Span10V As Integer = 1208
    Public Const gcstAsyncOLSendCalibXM112Span5V As Integer = 1209
    ''' <summary>
    ''' The two analog output current codes, 1210 and 1219, are not adjacent: the second was placed
    ''' at the end of the block.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibXM112ZeroSpanSAnaCurr1 As Integer = 1210
    Public Const gcstAsyncOLSendCalibXM112Span100mV As Integer = 1211
    Public Const gcstAsyncOLSendCalibXM112SpanPT100 As Integer = 1212
    Public Const gcstAsyncOLSendCalibXM112ZeroPT100 As Integer = 1213
    Public Const gcstAsyncOLSendXM112TrocaSerial As Integer = 1214
    Public Const gcstAsyncOLSendCalibXM112SpanCorrente_20mA As Integer = 1215
    Public Const gcstAsyncOLSendCalibXM112Zero4mA As Integer = 1216
    Public Const gcstAsyncOLSendCalibXM112Default As Integer = 1217
    Public Const gcstAsyncOLSendCalibXM112DefaultModbus As Integer = 1218
    Public Const gcstAsyncOLSendCalibXM112ZeroSpanSAnaCurr2 As Integer = 1219

    ' I210 - 1301 até 1399
    Public Const gcstAsyncOLDownloadOnlineI210 As Integer = 1301
    ''' <summary>
    ''' Matches the IM111 block entry for entry, with every code 500 higher.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadI210 As Integer = 1302
    Public Const gcstAsyncOLSendCmdI210ResetRele1 As Integer = 1303
    Public Const gcstAsyncOLSendCmdI210ResetRele2 As Integer = 1304
    Public Const gcstAsyncOLSendCalibI210Zero As Integer = 1305
    Public Const gcstAsyncOLSendCalibI210Span10V As Integer = 1306
    Public Const gcstAsyncOLSendCalibI210Zero4mA As Integer = 1307
    Public Const gcstAsyncOLSendSenhaCalibI210 As Integer = 1308
    Public Const gcstAsyncOLSendCalibI210Salvar As Integer = 1309
    Public Const gcstAsyncOLSendCalibI210Span5V As Integer = 1310
    Public Const gcstAsyncOLSendCalibI210ZeroPT100 As Integer = 1311
    Public Const gcstAsyncOLSendCalibI210SpanPT100 As Integer = 1312
    Public Const gcstAsyncOLSendCalibI210Span100mV As Integer = 1313
    Public Const gcstAsyncOLSendCalibI210SpanCorrente_20mA As Integer = 1314
    Public Const gcstAsyncOLSendI210TrocaSerial As Integer = 1315
    Public Const gcstAsyncOLSendCalibI210ZeroSpanSAnaCurr As Integer = 1316
    Public Const gcstAsyncOLSendCalibI210Default As Integer = 1317
    ''' <summary>
    ''' 1318 ends the I210 block.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibI210DefaultModbus As Integer = 1318

    ' XM210 ETHERNET standard - 1401 até 1499
    Public Const gcstAsyncOLDownloadOnlineXM210ETH As Integer = 1401
    ''' <summary>
    ''' The Ethernet XM210 codes, 1401 to 1403, are separate from the codes 86, 87 and 152 in the
    ''' first block, so each request says which connection type it is for.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadXM210ETH As Integer = 1402	'	Calibração	XM210
    Public Const gcstAsyncOLSendXM210ETHLeituraPrmComm As Integer = 1403

    'XJ102/XJ150 - 1501 até 1599
    Public Const gcstAsyncOLDownloadOnlineXJ102 As Integer = 1501
    ''' <summary>
    ''' Follows the XM112 layout with every code 300 higher, from 1501 to 1519.
    ''' </summary>
    Public Const gcstAsyncOLSendUploadXJ102 As Integer = 1502
    Public Const gcstAsyncOLSendCmdXJ102ResetRele1 As Integer = 1503
    Public Const gcstAsyncOLSendCmdXJ102ForceRele1 As Integer = 1504
    Public Const gcstAsyncOLSendSenhaCalibXJ102 As Integer = 1505
    Public Const gcstAsyncOLSendCalibXJ102Salvar As Integer = 1506
    Public Const gcstAsyncOLSendCalibXJ102Zero As Integer = 1507
    Public Const gcstAsyncOLSendCalibXJ102Span10V As Integer = 1508
    Public Const gcstAsyncOLSendCalibXJ102Span5V As Integer = 1509
    Public Const gcstAsyncOLSendCalibXJ102ZeroSpanSAnaCurr1 As Integer = 1510
    Public Const gcstAsyncOLSendCalibXJ102Span100mV As Integer = 1511
    Public Const gcstAsyncOLSendCalibXJ102SpanPT100 As Integer = 1512
    Public Const gcstAsyncOLSendCalibXJ102ZeroPT100 As Integer = 1513
    Public Const gcstAsyncOLSendXJ102TrocaSerial As Integer = 1514
    Public Const gcstAsyncOLSendCalibXJ102SpanCorrente_20mA As Integer = 1515
    Public Const gcstAsyncOLSendCalibXJ102Zero4mA As Integer = 1516
    Public Const gcstAsyncOLSendCalibXJ102Default As Integer = 1517
    Public Const gcstAsyncOLSendCalibXJ102DefaultModbus As Integer = 1518
    Public Const gcstAsyncOLSendCalibXJ102ZeroSpanSAnaCurr2 As Integer = 1519
    ''' <summary>
    ''' 1520 to 1528 have no XM112 counterpart; they extend the block past the shared layout, so the
    ''' +300 rule stops at 1519.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibXJ102SpamCelula As Integer = 1520
    Public Const gcstAsyncOLSendCalibXJ10PesoPadrao As Integer = 1521
    Public Const gcstAsyncOLSendCalibXJ102SpamEscalaPesoPadrao As Integer = 1522
    Public Const gcstAsyncOLSendCalibXJ102PontoDecimal As Integer = 1523
    Public Const gcstAsyncOLSendCalibXJ102ZeroSaidaAnalog As Integer = 1524
    Public Const gcstAsyncOLSendCalibXJ102SpamSaidaAnalog As Integer = 1525
    ''' <summary>
    ''' 1526 and 1527 are direct commands, placed among the calibration codes without a gap.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdXJ102Tara As Integer = 1526
    Public Const gcstAsyncOLSendCmdXJ102ResetPeso As Integer = 1527
    Public Const gcstAsyncOLSendCalibXJ102ValorTensaoCel As Integer = 1528

    'XM152 - 1701 até 1799
    Public Const gcstAsyncOLSendSenhaCalibXM152 As Integer = 1701
    ''' <summary>
    ''' The XM152 block runs from 1701 to 1733; no constant takes a value from 1529 to 1700.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibXM152SpanPT100 As Integer = 1702
    Public Const gcstAsyncOLSendCalibXM152Default As Integer = 1703
    Public Const gcstAsyncOLSendCalibXM152Salvar As Integer = 1704
    Public Const gcstAsyncOLSendXM152TrocaSerial As Integer = 1705
    Public Const gcstAsyncOLSendCalibXM152DefaultModbus As Integer = 1706
    ''' <summary>
    ''' Per-channel series here number channels from C0 to C4, so each code is the series base plus
    ''' the channel number. Zero is 1707 + n, SpanPT100 is 1712 + n, ZeroMV is 1717 + n and SpanMV
    ''' is 1722 + n; for example, SpanMV for C3 is 1722 + 3 = 1725.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibXM152Zero_C0 As Integer = 1707
    Public Const gcstAsyncOLSendCalibXM152Zero_C1 As Integer = 1708
    Public Const gcstAsyncOLSendCalibXM152Zero_C2 As Integer = 1709
    Public Const gcstAsyncOLSendCalibXM152Zero_C3 As Integer = 1710
    Public Const gcstAsyncOLSendCalibXM152Zero_C4 As Integer = 1711
    Public Const gcstAsyncOLSendCalibXM152SpanPT100_C0 As Integer = 1712
    Public Const gcstAsyncOLSendCalibXM152SpanPT100_C1 As Integer = 1713
    Public Const gcstAsyncOLSendCalibXM152SpanPT100_C2 As Integer = 1714
    Public Const gcstAsyncOLSendCalibXM152SpanPT100_C3 As Integer = 1715
    Public Const gcstAsyncOLSendCalibXM152SpanPT100_C4 As Integer = 1716
    ''' <summary>
    ''' The ZeroMV series starts at 1717, directly after SpanPT100_C4 at 1716, so the four
    ''' five-channel series fill 1707 to 1726 with no gaps.
    ''' </summary>
    Public Const gcstAsyncOLSendCalibXM152ZeroMV_C0 As Integer = 1717
    Public Const gcstAsyncOLSendCalibXM152ZeroMV_C1 As Integer = 1718
    Public Const gcstAsyncOLSendCalibXM152ZeroMV_C2 As Integer = 1719
    Public Const gcstAsyncOLSendCalibXM152ZeroMV_C3 As Integer = 1720
    Public Const gcstAsyncOLSendCalibXM152ZeroMV_C4 As Integer = 1721
    Public Const gcstAsyncOLSendCalibXM152SpanMV_C0 As Integer = 1722
    Public Const gcstAsyncOLSendCalibXM152SpanMV_C1 As Integer = 1723
    Public Const gcstAsyncOLSendCalibXM152SpanMV_C2 As Integer = 1724
    Public Const gcstAsyncOLSendCalibXM152SpanMV_C3 As Integer = 1725
    Public Const gcstAsyncOLSendCalibXM152SpanMV_C4 As Integer = 1726
    Public Const gcstAsyncOLSendCalibXM152TesteLedFrontal As Integer = 1727
    ''' <summary>
    ''' In this block the download and upload codes, 1728 and 1729, come after the calibration codes
    ''' instead of opening the block as in the other device families.
    ''' </summary>
    Public Const gcstAsyncOLDownloadOnlineXM152 As Integer = 1728
    Public Const gcstAsyncOLSendUploadXM152 As Integer = 1729
    Public Const gcstAsyncOLSendCmdXM152ResetRele1 As Integer = 1730
    Public Const gcstAsyncOLSendCmdXM152ResetRele2 As Integer = 1731
    ''' <summary>
    ''' 1732 and 1733 end the XM152 block and are the highest request codes in the module.
    ''' </summary>
    Public Const gcstAsyncOLSendCmdForceRele1XM152 As Integer = 1732
    Public Const gcstAsyncOLSendCmdForceRele2XM152 As Integer = 1733

End Module
