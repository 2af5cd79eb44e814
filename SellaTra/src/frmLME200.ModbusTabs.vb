' Keeps the Modbus tab pages and a per-device array, typDataCurrent, in step while the user moves
' between pages for the device picked in trwGate. Just before a page is left, SelectedPageChanging
' copies that page's controls back into the array and can cancel the switch on a bad timeout.
' After the switch, SelectedPageChanged loads the newly shown page from the array. Both handlers
' pick the array's second index from the tree node name and its first index from the page Tag. Row
' 0 holds the device-wide values, and its ID decides which pages and controls are visible.
Partial Friend Class frmLME200
  Inherits System.Windows.Forms.Form

#Region "Interface card"
  Private Sub tabModbus_SelectedPageChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles tabModbus.SelectedPageChanged
    Try
      Dim intIndexNode As Int16
      Dim strTextSelected As String
      Dim intTagTab As Int16

      ' Any exception, such as having no selected tree node, ends the handler silently in the
      ' empty Catch below.
      noSelected = Me.trwGate.SelectedNode
      strTextSelected = noSelected.Name
      If Mid(strTextSelected, 1, 1) = "C" Then
        ' Node names are "C" followed by a number: for "C12", Mid from position 2 gives "12", so
        ' the device index is 12. A name without "C" shows the logo instead of the device box.
        intIndexNode = CShort(Mid(strTextSelected, 2))
        gintIndexNode = intIndexNode
        Dim xtraTP As DevExpress.XtraTab.XtraTabPage
        xtraTP = tabModbus.SelectedTabPage
        ' The page Tag is the channel row. Tag 2 reads typDataCurrent(2, index), while row 0 of
        ' the same device holds IP, MAC, mask, serial, firmware and ID.
        intTagTab = xtraTP.Tag

        txtIPAddress.Text = typDataCurrent(0, intIndexNode).IP
        txtMacAddress.Text = typDataCurrent(0, intIndexNode).Mac
        txtMask.Text = typDataCurrent(0, intIndexNode).Mask
        txtSerialShow.Text = typDataCurrent(0, intIndexNode).serial
        ' Firmware 1, 2, 3 is shown as "V1.2.3".
        lblFirmVersionShow.Text = "V" & typDataCurrent(0, intIndexNode).FirmV.Major & "." & typDataCurrent(0,
                    intIndexNode).FirmV.Minor & "." & typDataCurrent(0, intIndexNode).FirmV.Revision
        ' fcmbBR, ftxtTimeOut and the other f-prefixed members are indexed by the same Tag, so
        ' each page has its own set of controls.
        fcmbBR(intTagTab).SelectedIndex = typDataCurrent(intTagTab, intIndexNode).BR
        ftxtTimeOut(intTagTab).Text = typDataCurrent(intTagTab, intIndexNode).TimeOut
        fcmbParidade(intTagTab).SelectedIndex = typDataCurrent(intTagTab, intIndexNode).Parity
        fnUDEndInit(intTagTab).Value = CDec(typDataCurrent(intTagTab, intIndexNode).EndInit)
        fnUDEndFinal(intTagTab).Value = CDec(typDataCurrent(intTagTab, intIndexNode).EndFinal)
        fcmbFlagByPass(intTagTab).SelectedIndex = typDataCurrent(intTagTab, intIndexNode).FlagByPass
        ' ID 35 alone shows the command offset field.
        If typDataCurrent(0, intIndexNode).ID = 35 Then
          fnUDOffsetCmd(intTagTab).Value =
              CDec(typDataCurrent(intTagTab, intIndexNode).OffsetCmd)
          lblOffsetCmd.Visible = True
          nUDOffset_cmd.Visible = True
        Else
          lblOffsetCmd.Visible = False
          nUDOffset_cmd.Visible = False
        End If
        picLogo.Visible = False
        gbDevice.Visible = True
        ' IDs 20 and 33 use all four pages. The three extra pages are shown only when exactly one
        ' page is visible, so other counts are left as they are.
        If typDataCurrent(0, intIndexNode).ID = 20 Or typDataCurrent(0, intIndexNode).ID = 33 Then
          If GetNumberOfTabVisible() = 1 Then
            Me.tabModbus.TabPages(1).PageVisible = True
            Me.tabModbus.TabPages(2).PageVisible = True
            Me.tabModbus.TabPages(3).PageVisible = True
          End If
          lblfaixaEnd.Visible = True
          nUDEndInit_C1.Visible = True
          Label16.Visible = True
          nUDEndFinal_C1.Visible = True
        Else
          ' Other IDs drop back to one page, but only when all four are visible.
          If GetNumberOfTabVisible() = 4 Then
            Me.tabModbus.TabPages(1).PageVisible = False
            Me.tabModbus.TabPages(2).PageVisible = False
            Me.tabModbus.TabPages(3).PageVisible = False
          End If
          lblfaixaEnd.Visible = False
          nUDEndInit_C1.Visible = False
          Label16.Visible = False
          nUDEndFinal_C1.Visible = False
        End If
      Else
        picLogo.Visible = True
        gbDevice.Visible = False
      End If
      ' ID 21 alone shows cmdUploadConfig.
      If typDataCurrent(0, intIndexNode).ID = 21 Then  ' Cartão interface
        cmdUploadConfig.Visible = True
      Else
        cmdUploadConfig.Visible = False
      End If
    Catch ex As Exception

    End Try
  End Sub
  ''' <summary>
  ''' Fires before the switch, so SelectedTabPage is still the page being left. Its Tag therefore
  ''' selects the row that receives the edits, which is the reverse of SelectedPageChanged.
  ''' </summary>
  Private Sub tabModbus_SelectedPageChanging(ByVal sender As System.Object, ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles tabModbus.SelectedPageChanging
    Try
      Dim intIndexNode As Int16
      Dim strTextSelected As String
      Dim intTagTab As Int16

      noSelected = Me.trwGate.SelectedNode
      strTextSelected = noSelected.Name
      If Mid(strTextSelected, 1, 1) = "C" Then
        intIndexNode = CShort(Mid(strTextSelected, 2))
        gintIndexNode = intIndexNode
        Dim xtraTP As DevExpress.XtraTab.XtraTabPage
        xtraTP = tabModbus.SelectedTabPage
        intTagTab = xtraTP.Tag

        txtIPAddress.Text = typDataCurrent(0, intIndexNode).IP
        txtMacAddress.Text = typDataCurrent(0, intIndexNode).Mac
        txtMask.Text = typDataCurrent(0, intIndexNode).Mask
        txtSerialShow.Text = typDataCurrent(0, intIndexNode).serial
        lblFirmVersionShow.Text = "V" & typDataCurrent(0, intIndexNode).FirmV.Major & "." & typDataCurrent(0,
                    intIndexNode).FirmV.Minor & "." & typDataCurrent(0, intIndexNode).FirmV.Revision


        ' The combo positions are stored as indexes, so the combo item order must match the stored
        ' values.
        typDataCurrent(intTagTab, intIndexNode).BR = CType(fcmbBR(intTagTab).SelectedIndex, Short)
        ' Empty or non-numeric timeout text makes CInt throw. The switch is then cancelled so the page stays open.
        Try
          typDataCurrent(intTagTab, intIndexNode).TimeOut = CInt(ftxtTimeOut(intTagTab).Text)
        Catch exTimeOut As Exception
          MsgBox("Invalid values for: Time Out.", vbCritical)
          e.Cancel = True
          Exit Sub
        End Try
        typDataCurrent(intTagTab, intIndexNode).Parity = CType(fcmbParidade(intTagTab).SelectedIndex, Short)
        ' CInt rounds a Decimal to the nearest even integer at .5, so 2.5 is stored as 2 and 3.5
        ' as 4.
        typDataCurrent(intTagTab, intIndexNode).EndInit = CInt(fnUDEndInit(intTagTab).Value)
        typDataCurrent(intTagTab, intIndexNode).EndFinal = CInt(fnUDEndFinal(intTagTab).Value)
        typDataCurrent(intTagTab, intIndexNode).FlagByPass = fcmbFlagByPass(intTagTab).SelectedIndex
        If typDataCurrent(0, intIndexNode).ID = 35 Then
          ' The offset is stored as Long, while the start and end addresses are stored as Integer.
          typDataCurrent(intTagTab, intIndexNode).OffsetCmd =
              CLng(fnUDOffsetCmd(intTagTab).Value)
          lblOffsetCmd.Visible = True
          nUDOffset_cmd.Visible = True
        Else
          lblOffsetCmd.Visible = False
          nUDOffset_cmd.Visible = False
        End If

        picLogo.Visible = False
        gbDevice.Visible = True
        ' This repeats the visibility rules of SelectedPageChanged, so the layout holds even if
        ' the switch is later cancelled.
        If typDataCurrent(0, intIndexNode).ID = 20 Or typDataCurrent(0, intIndexNode).ID = 33 Then
          If GetNumberOfTabVisible() = 1 Then
            Me.tabModbus.TabPages(1).PageVisible = True
            Me.tabModbus.TabPages(2).PageVisible = True
            Me.tabModbus.TabPages(3).PageVisible = True
          End If
          lblfaixaEnd.Visible = True
          nUDEndInit_C1.Visible = True
          Label16.Visible = True
          nUDEndFinal_C1.Visible = True
        Else
          If GetNumberOfTabVisible() = 4 Then
            Me.tabModbus.TabPages(1).PageVisible = False
            Me.tabModbus.TabPages(2).PageVisible = False
            Me.tabModbus.TabPages(3).PageVisible = False
          End If
          lblfaixaEnd.Visible = False
          nUDEndInit_C1.Visible = False
          Label16.Visible = False
          nUDEndFinal_C1.Visible = False
        End If
      Else
        picLogo.Visible = True
        gbDevice.Visible = False
      End If
      If typDataCurrent(0, intIndexNode).ID = 21 Then  ' Cartão interface
        cmdUploadConfig.Visible = True
      Else
        cmdUploadConfig.Visible = False
      End If
    Catch ex As Exception

    End Try
  End Sub
  Private Sub TSL_InterfaceCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSL_InterfaceCard.Click

  End Sub
  Private Sub nUDEndInit_C1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDEndInit_C1.Click

  End Sub
  Private Sub nUDEndInit_C1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nUDEndInit_C1.ValueChanged

  End Sub


#End Region

  Private Sub SckUDP_ConnectEvent(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SckUDP.ConnectEvent
  End Sub
  Private Sub SckUDP_Error(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles SckUDP.Error
  End Sub
  Private Sub SckUDP_SendComplete(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SckUDP.SendComplete
  End Sub
  ''' <summary>
  ''' Holds four Single ratios for a control's height, width, top and left.
  ''' </summary>
  Private Structure CtrlProportions
    Dim HeightProportions As Single
    Dim WidthProportions As Single
    Dim TopProportions As Single
    Dim LeftProportions As Single
  End Structure

  Private Sub PanelControl1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PanelControl1.Paint

  End Sub
End Class
