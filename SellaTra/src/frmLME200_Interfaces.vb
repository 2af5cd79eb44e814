' Lets the user pick a local IP-enabled network adapter and stores its first IP address in the
' shared gstrIP_InterfaceSel. Both the form load and the locate button query WMI's
' Win32_NetworkAdapterConfiguration class and list each IP-enabled adapter as a grid row of first
' IP, MAC address and description. fintIndexRow holds the chosen row index. The grid click and key
' handlers, the cancel button and form closing all read the first selected row into it and copy
' that row's IP cell into the shared string. On load, a previously stored IP is reselected if it
' is still listed; otherwise the first row becomes the default.
Imports System.Management

Public Class frmLME200_Interfaces
    ''' <summary>
    ''' Index of the chosen grid row. When no row is selected, the handlers keep the last value
    ''' rather than resetting it.
    ''' </summary>
    Private fintIndexRow As Integer = 0

    Private Sub frmLME200_Interfaces_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim oRowGrid As DataGridViewRow

        ' Only the first selected row is read. With no selection the loop never runs, so the IP
        ' comes from the row index kept earlier.
        For Each oRowGrid In dgViewInterfaces.SelectedRows()
            fintIndexRow = oRowGrid.Index
            Exit For
        Next
        ' Cells(0) is the IP column, because rows are built as IP, MAC, description.
        If dgViewInterfaces.Rows.Count > 0 Then gstrIP_InterfaceSel = CStr(dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value)
    End Sub

    Private Sub frmLME200_Interfaces_Load( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load
        Dim moMgtClass As System.Management.ManagementClass = _
            New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moMgtCol As ManagementObjectCollection = _
            moMgtClass.GetInstances()

        dgViewInterfaces.Rows.Clear()
        For Each oItem As Management.ManagementObject In moMgtCol
            ' Adapters without IP enabled are skipped, so the grid can end up empty.
            If CBool(oItem("IPEnabled")) Then
                Console.WriteLine("MAC address: {0}, Descrição: {1}", _
                    oItem("MacAddress").ToString, _
                    oItem("Description").ToString)
                ' IPAddress is an array of strings. Every entry is written to the console, but
                ' only element 0 goes into the grid.
                Dim aryIPAddresses() As String = oItem("IPAddress")
                For Each strIPAddress As String In aryIPAddresses
                    Console.WriteLine("IP: {0}", strIPAddress)
                Next
                ' The column order set here is what all the Cells(0) lookups depend on.
                Dim row() As String = _
                    {aryIPAddresses(0).ToString, _
                    oItem("MacAddress").ToString, _
                    oItem("Description").ToString}
                dgViewInterfaces.Rows.Add(row)
            End If
        Next
        moMgtCol.Dispose()
        moMgtClass.Dispose()
        ' A stored IP must match a row's first address exactly. If no row matches, the loop ends
        ' without selecting any row or updating the label.
        If Not gstrIP_InterfaceSel = "" Then
            For intRows As Integer = 0 To dgViewInterfaces.Rows.Count - 1
                If gstrIP_InterfaceSel = dgViewInterfaces.Rows(intRows).Cells(0).Value.ToString Then
                    fintIndexRow = intRows
                    dgViewInterfaces.Rows(fintIndexRow).Selected = True
                    dgViewInterfaces.CurrentCell = dgViewInterfaces.Rows(fintIndexRow).Cells(0)
                    lblIPSelecionado.Text = gstrIP_InterfaceSel
                    Exit Sub
                End If
            Next
        ElseIf dgViewInterfaces.Rows.Count > 0 Then
            ' posicionar ip no dg
            fintIndexRow = 0
            ' The first listed adapter's IP becomes the default. For example, with two adapters
            ' listed, row 0's address is stored and shown.
            gstrIP_InterfaceSel = CStr(dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value)
            dgViewInterfaces.Rows(fintIndexRow).Selected = True
            gstrIP_InterfaceSel = CStr(dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value)
            lblIPSelecionado.Text = gstrIP_InterfaceSel
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the grid with the same WMI query as load, then always selects row 0 and drops any
    ''' earlier choice.
    ''' </summary>
    Private Sub cmdLocalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLocalizar.Click
        Dim moMgtClass As System.Management.ManagementClass = _
            New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim moMgtCol As ManagementObjectCollection = _
            moMgtClass.GetInstances()

        dgViewInterfaces.Rows.Clear()
        For Each oItem As Management.ManagementObject In moMgtCol
            If CBool(oItem("IPEnabled")) Then
                Console.WriteLine("MAC address: {0}, Descrição: {1}", _
                    oItem("MacAddress").ToString, _
                    oItem("Description").ToString)
                Dim aryIPAddresses() As String = oItem("IPAddress")
                For Each strIPAddress As String In aryIPAddresses
                    Console.WriteLine("IP: {0}", strIPAddress)
                Next
                Dim row() As String = _
                    {aryIPAddresses(0).ToString, _
                    oItem("MacAddress").ToString, _
                    oItem("Description").ToString}
                dgViewInterfaces.Rows.Add(row)
            End If
        Next
        moMgtCol.Dispose()
        moMgtClass.Dispose()

        If dgViewInterfaces.Rows.Count > 0 Then
            fintIndexRow = 0
            dgViewInterfaces.Rows(fintIndexRow).Selected = True
            gstrIP_InterfaceSel = CStr(dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value)
            lblIPSelecionado.Text = gstrIP_InterfaceSel
        End If
    End Sub

    ''' <summary>
    ''' Commits the selected row's IP and shows it in the main form's interface status label.
    ''' Me.Close then triggers FormClosing, which repeats the same read.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Dim oRowGrid As DataGridViewRow

        For Each oRowGrid In dgViewInterfaces.SelectedRows()
            fintIndexRow = oRowGrid.Index
            Exit For
        Next
        If dgViewInterfaces.Rows.Count > 0 Then gstrIP_InterfaceSel = CStr(dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value)
        frmLME200.TSL_InterfaceCard.Text = "Interface Card Selected: " & gstrIP_InterfaceSel
        Me.Close()
    End Sub

    Private Sub dgViewInterfaces_CellLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellLeave

    End Sub

    Private Sub dgViewInterfaces_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellMouseLeave

    End Sub

    Private Sub dgViewInterfaces_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellContentClick

    End Sub

    ''' <summary>
    ''' Records the row of a cell whose value changed, so a later read falls back to that row when
    ''' nothing is selected.
    ''' </summary>
    Private Sub dgViewInterfaces_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgViewInterfaces.CellValueChanged
        fintIndexRow = e.RowIndex
    End Sub

    ''' <summary>
    ''' One handler serves cell clicks, clicks and key presses, so moving the selection with the
    ''' keyboard also updates the stored IP and its label at once.
    ''' </summary>
    Private Sub dgViewInterfaces_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgViewInterfaces.CellClick, dgViewInterfaces.KeyUp, dgViewInterfaces.KeyDown, dgViewInterfaces.Click
        Dim oRowGrid As DataGridViewRow

        For Each oRowGrid In dgViewInterfaces.SelectedRows()
            fintIndexRow = oRowGrid.Index
            Exit For
        Next
        If dgViewInterfaces.Rows.Count > 0 Then gstrIP_InterfaceSel = CStr(dgViewInterfaces.Rows(fintIndexRow).Cells(0).Value)
        lblIPSelecionado.Text = gstrIP_InterfaceSel
    End Sub
End Class
