' Turns strings into hex dumps for debugging, and drives the shared progress form frmPrgBar during
' transfers. The three dump functions read each character with Asc, format it with Hex and pad it
' to two digits. Two of them also add two spaces after each byte and a line break after every 16.
' sub_SettingPartProg resets the bar and sets its caption and Maximum, sub_UpdatePrgBar then
' advances it, and sub_RxTxImg and sub_EnableImg show the RX indicator images on the same form.
Imports SellaTra.Mod_General
Imports Microsoft.VisualBasic.Compatibility

Partial Module Mod_Comm


    ''' <summary>
    ''' Builds one unbroken hex string with two digits per character; an empty input returns a fixed
    ''' message instead.
    ''' </summary>
    Public Function ConverteBinarioTexto(ByVal pstrByteString As String) As String

        Dim Count As Short
        Dim Temp As String
        Dim lintlen As Short
        Dim lintj As Short

        lintlen = Len(pstrByteString)

        If lintlen > 0 Then

            Count = 1
            lintj = 0


            Do While Count <= lintlen
                lintj = lintj + 1
                Temp = Hex(Asc(Mid(pstrByteString, Count, 1)))
                ' Pads single-digit values so each character yields two digits; for example, Asc
                ' 10 gives "A", which is stored as "0A".
                If Len(Temp) = 1 Then
                    Temp = "0" & Temp
                End If

                ConverteBinarioTexto = ConverteBinarioTexto & Temp
                Count = Count + 1
            Loop
        Else
            ConverteBinarioTexto = "- Null String !!!" & vbCrLf & "  Try again..."
        End If

    End Function
    ''' <summary>
    ''' Each byte becomes two hex digits plus two spaces, with vbCrLf after every 16th byte; an
    ''' empty input leaves the result as Nothing, because it is never assigned.
    ''' </summary>
    Public Function MCO_Fun0MostraResp(ByVal pstrResponse As String) As String

        Dim lpctrStr As Short
        Dim i As Short
        Dim len_string As Short
        Dim strTemp As String

        len_string = Len(pstrResponse)
        lpctrStr = 1
        i = 0
        If len_string > 0 Then
            Do While lpctrStr <= len_string
                i = i + 1
                If Len(Hex(Asc(Mid(pstrResponse, lpctrStr, 1)))) = 1 Then
                    strTemp = "0" & Hex(Asc(Mid(pstrResponse, lpctrStr, 1)))
                Else
                    strTemp = Hex(Asc(Mid(pstrResponse, lpctrStr, 1)))
                End If

                MCO_Fun0MostraResp = MCO_Fun0MostraResp & strTemp & "  "
                lpctrStr = lpctrStr + 1
                ' i counts the bytes on the current row; for example, 17 bytes give a row of 16, a
                ' line break, then one byte.
                If i >= 16 Then
                    i = 0
                    MCO_Fun0MostraResp = MCO_Fun0MostraResp & vbCrLf
                End If
            Loop
        End If

    End Function
    ''' <summary>
    ''' Gives the same layout as MCO_Fun0MostraResp, using Integer counters and rereading the length
    ''' on each pass.
    ''' </summary>
    Public Function DebugB(ByVal pstrByteString As String) As String

        Dim Count As Integer
        Dim Temp As String
        Dim i As Integer

        Count = 1
        i = 0

        Do While Count <= Len(pstrByteString)
            i = i + 1
            If Len(Hex(Asc(Mid(pstrByteString, Count, 1)))) = 1 Then
                Temp = "0" & Hex(Asc(Mid(pstrByteString, Count, 1)))
            Else
                Temp = Hex(Asc(Mid(pstrByteString, Count, 1)))
            End If

            DebugB = DebugB & Temp & "  "
            Count = Count + 1

            If i = 16 Then
                i = 0
                DebugB = DebugB & vbCrLf
            End If

        Loop

    End Function
    Public Sub sub_UpdatePrgBar(ByVal plngIndexDwlFrame As Integer, Optional ByVal pblnfinish As Boolean = False)

        With frmPrgBar.prgDwlUpBar
            ' Value must lie between 0 and the Maximum set by sub_SettingPartProg, or the
            ' ProgressBar throws. PerformStep then adds Step and stops at Maximum, so index 5
            ' displays as 6.
            .Value = plngIndexDwlFrame
            .Visible = True
            .Step = 1

            .PerformStep()
            .Refresh()
        End With

        frmPrgBar.Refresh()

    End Sub

    Public Sub sub_RxTxImg(ByVal pblnImgRXTx As Boolean)
        If pblnImgRXTx Then
            With frmPrgBar
                ' True shows the RX-off image and False the RX-on image. Neither image is hidden
                ' here, so BringToFront decides which one is on top.
                .imgRXOff.Visible = True
                .imgRXOff.BringToFront()
            End With
        Else
            With frmPrgBar
                .imgRXOn.Visible = True
                .imgRXOn.BringToFront()
            End With
        End If
    End Sub
    Public Sub sub_SettingPartProg(ByVal pintDwlUp As Int16, ByVal plngMax As Integer)

        With frmPrgBar
            ' Codes 1 and 2 take localized captions offset by gintLanguage, while 3 and 4 use
            ' fixed Portuguese text. Any other code keeps the current caption.
            .prgDwlUpBar.Value = 0
            If pintDwlUp = 1 Then
                .Text = GetStrings(gcstAsyncOLSendDM310TrocaSerial + gintLanguage)
            ElseIf pintDwlUp = 2 Then

                .Text = GetStrings(gcstAsyncOLDownloadOnlineXM210 + gintLanguage)
            ElseIf pintDwlUp = 3 Then
                .Text = "Baixando arquivo do DL200..."
            ElseIf pintDwlUp = 4 Then
                .Text = "Enviando comando."
            End If
            .prgDwlUpBar.Maximum = plngMax
        End With
    End Sub

    Public Sub sub_EnableImg(ByVal pblnEnable As Boolean)

        With frmPrgBar
            If Not pblnEnable Then
            End If
            ' All three controls are made visible whatever pblnEnable is.
            .lblRX.Visible = True
            .imgRXOff.Visible = True
            .imgRXOn.Visible = True
        End With

    End Sub

End Module
