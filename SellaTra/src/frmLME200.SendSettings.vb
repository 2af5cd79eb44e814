' Validates and starts the form's parameter send, and guards two read-only text fields behind a
' password prompt. A Send click calls Fun_BlnCheckAddress first, but only for nodes whose ID is 20
' or 33. That check rebuilds the shared fintVarAdress array once per channel and tests each
' address in it against the other channels' ranges. Fun_ValidarTodosDados runs next. Only when
' both pass does the click switch the button to Stop and enable tmrProgress and tmrCmdChangePrm.
' The button's caption is the only state that tells a start from a stop, so clicks alternate
' between the two branches.
Partial Class frmLME200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True after showing a critical message when an address in one channel's range also
    ''' lies in another channel's range, and False when no overlap is found. Each range comes from a
    ''' pair of up-down controls whose ends may be in either order. For each channel in turn, the
    ''' method fills fintVarAdress so that index n holds n for every n in that range, then checks
    ''' each element against the other channels. psintid sets how channel 4 is read: 20 means the
    ''' single address in nUDEndInit_C4, 33 means a full range.
    ''' </summary>
    Private Function Fun_BlnCheckAddress(ByVal psintid As Integer) As Boolean
        Dim lintLoopIntegrator1 As Integer
        Dim lintLoopIntegrator4 As Integer = 0
        Dim lintLoopIntegrator5 As Integer = 0
        Dim lintLoopIntegrator6 As Integer
        Dim lintLoopIntegrator7 As Integer = 0
        Dim lintLoopIntegrator8 As Integer = 0
        Dim lintL1Caso As Integer = 0
        Dim lintL2Caso As Integer
        Dim lintL3Caso As Integer
        Dim lintL4Caso As Integer
        Dim lintCheckAddress As Integer = 0

        '1'S LOOP INTEGRATOR, 1'S CHANNEL, L1'S CASE
        If Me.nUDEndFinal_C1.Value > Me.nUDEndInit_C1.Value Then
            ' The upper bound is the larger end, so each address can serve as its own index. ReDim
            ' without Preserve clears the previous contents to zero, so only indices inside the
            ' range hold their own address.
            ReDim fintVarAdress(CInt(Me.nUDEndFinal_C1.Value))
            ' Example: init 10 and final 12 give an array of 13 elements in which indices 10, 11
            ' and 12 hold 10, 11 and 12.
            For lintLoopIntegrator1 = CInt(Me.nUDEndInit_C1.Value) To CInt(Me.nUDEndFinal_C1.Value) Step 1
                fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
            Next
            lintL1Caso = 1
        ElseIf Me.nUDEndFinal_C1.Value < Me.nUDEndInit_C1.Value Then
            ' In a reversed range the ends swap roles: the bound is the init value and the loop
            ' runs upward from the final value.
            ReDim fintVarAdress(CInt(Me.nUDEndInit_C1.Value))
            For lintLoopIntegrator1 = CInt(Me.nUDEndFinal_C1.Value) To CInt(Me.nUDEndInit_C1.Value) Step 1
                fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
            Next
            lintL1Caso = 2
        ElseIf Me.nUDEndFinal_C1.Value = Me.nUDEndInit_C1.Value Then
            ' Equal ends make a one-address range, so only that single index is set.
            ReDim fintVarAdress(CInt(Me.nUDEndFinal_C1.Value))
            fintVarAdress(CInt(Me.nUDEndFinal_C1.Value)) = CInt(Me.nUDEndFinal_C1.Value)
            lintL1Caso = 3
        End If
        '1'S LOOP INTEGRATOR
        lintCheckAddress = fintVarAdress.Length()

        '2'S LOOP INTEGRATOR
        For lintLoopIntegrator4 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C2.Value > Me.nUDEndInit_C2.Value Then
                ' When channel 2's ends are ascending, an address overlaps if it lies in [init,
                ' final]. Example: channel 1 holds 11 and channel 2 spans 11 to 15, so 11 >= 11
                ' and 11 <= 15, and the check fails at once.
                If fintVarAdress(lintLoopIntegrator4) >= Me.nUDEndInit_C2.Value And fintVarAdress(lintLoopIntegrator4) <= Me.nUDEndFinal_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    ' Assigning to the function name sets the return value. Exit Function stops at
                    ' the first overlap found, so the user sees one message per call.
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator4) >= Me.nUDEndFinal_C2.Value And fintVarAdress(lintLoopIntegrator4) <= Me.nUDEndInit_C2.Value Then
                ' This branch runs when channel 2's final end is not above its init end. The
                ' bounds swap, and with equal ends the test becomes an equality with that single
                ' address.
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next

        '3'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C3.Value > Me.nUDEndInit_C3.Value Then
                ' Same two-way test against channel 3. It runs only after every channel 1 address
                ' has passed the channel 2 test.
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C3.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C3.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C3.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next

        '4'S LOOP INTEGRATOR
        If psintid = 20 Then
            ' For ID 20, channel 4 is the single address in nUDEndInit_C4, so only equality is
            ' tested and nUDEndFinal_C4 plays no part.
            For lintLoopIntegrator7 = 0 To fintVarAdress.Length() - 1 Step 1
                If fintVarAdress(lintLoopIntegrator7) = Me.nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
            Next
        ElseIf psintid = 33 Then
            ' For ID 33, channel 4 is a full range and gets the same two-way test as channels 2
            ' and 3. No channel 4 test runs for any other ID.
            For lintLoopIntegrator8 = 0 To fintVarAdress.Length() - 1 Step 1
                '1'S CASE
                If Me.nUDEndFinal_C4.Value > Me.nUDEndInit_C4.Value Then
                    If fintVarAdress(lintLoopIntegrator8) >= Me.nUDEndInit_C4.Value And fintVarAdress(lintLoopIntegrator8) <= Me.nUDEndFinal_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Fun_BlnCheckAddress = True
                        Exit Function
                    End If
                    '2'S CASE
                ElseIf fintVarAdress(lintLoopIntegrator8) >= Me.nUDEndFinal_C4.Value And fintVarAdress(lintLoopIntegrator8) <= Me.nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
            Next
        End If

        '2'S CHANNEL, L2'S CASE
        lintL2Caso = 0
        ' fintVarAdress is rebuilt here for channel 2 and compared with channels 1, 3 and 4, so
        ' each pair of channels is tested from both sides.
        If Me.nUDEndFinal_C2.Value > Me.nUDEndInit_C2.Value Then
            ReDim fintVarAdress(CInt(Me.nUDEndFinal_C2.Value))
            For lintLoopIntegrator1 = CInt(Me.nUDEndInit_C2.Value) To CInt(Me.nUDEndFinal_C2.Value) Step 1
                fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
            Next
        ElseIf Me.nUDEndFinal_C2.Value < Me.nUDEndInit_C2.Value Then
            ReDim fintVarAdress(CInt(Me.nUDEndInit_C2.Value))
            For lintLoopIntegrator1 = CInt(Me.nUDEndFinal_C2.Value) To CInt(Me.nUDEndInit_C2.Value) Step 1
                fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
            Next
        ElseIf Me.nUDEndFinal_C2.Value = Me.nUDEndInit_C2.Value Then
            ' As for channel 1, equal ends leave one filled index at that address.
            ReDim fintVarAdress(CInt(Me.nUDEndFinal_C2.Value))
            fintVarAdress(CInt(Me.nUDEndFinal_C2.Value)) = CInt(Me.nUDEndFinal_C2.Value)
        End If
        '1'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C1.Value > Me.nUDEndInit_C1.Value Then
                ' Channel 1's range is read again from its controls and not from an array, because
                ' fintVarAdress now holds channel 2.
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C1.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C1.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C1.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next
        '3'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C3.Value > Me.nUDEndInit_C3.Value Then
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C3.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C3.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C3.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next
        '4'S LOOP INTEGRATOR
        If psintid = 20 Then
            ' ID 20 again: every channel 2 address is compared with channel 4's single address.
            For lintLoopIntegrator7 = 0 To fintVarAdress.Length() - 1 Step 1
                If fintVarAdress(lintLoopIntegrator7) = Me.nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
            Next
        ElseIf psintid = 33 Then
            ' ID 33 again: channel 2's addresses are tested against channel 4's range, in
            ' whichever order its ends were entered.
            For lintLoopIntegrator8 = 0 To fintVarAdress.Length() - 1 Step 1
                '1'S CASE
                If Me.nUDEndFinal_C4.Value > Me.nUDEndInit_C4.Value Then
                    If fintVarAdress(lintLoopIntegrator8) >= Me.nUDEndInit_C4.Value And fintVarAdress(lintLoopIntegrator8) <= Me.nUDEndFinal_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Fun_BlnCheckAddress = True
                        Exit Function
                    End If
                    '2'S CASE
                ElseIf fintVarAdress(lintLoopIntegrator8) >= Me.nUDEndFinal_C4.Value And fintVarAdress(lintLoopIntegrator8) <= Me.nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
            Next
        End If

        '3'S CHANNEL, L3'S CASE
        lintL3Caso = 0
        ' Third pass: channel 3's addresses are built the same way and compared with channels 1, 2
        ' and 4.
        If Me.nUDEndFinal_C3.Value > Me.nUDEndInit_C3.Value Then
            ReDim fintVarAdress(CInt(Me.nUDEndFinal_C3.Value))
            For lintLoopIntegrator1 = CInt(Me.nUDEndInit_C3.Value) To CInt(Me.nUDEndFinal_C3.Value) Step 1
                fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
            Next
        ElseIf Me.nUDEndFinal_C3.Value < Me.nUDEndInit_C3.Value Then
            ReDim fintVarAdress(CInt(Me.nUDEndInit_C3.Value))
            For lintLoopIntegrator1 = CInt(Me.nUDEndFinal_C3.Value) To CInt(Me.nUDEndInit_C3.Value) Step 1
                fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
            Next
        ElseIf Me.nUDEndFinal_C3.Value = Me.nUDEndInit_C3.Value Then
            ReDim fintVarAdress(CInt(Me.nUDEndFinal_C3.Value))
            fintVarAdress(CInt(Me.nUDEndFinal_C3.Value)) = CInt(Me.nUDEndFinal_C3.Value)
        End If
        '1'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C1.Value > Me.nUDEndInit_C1.Value Then
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C1.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C1.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C1.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next
        '2'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C2.Value > Me.nUDEndInit_C2.Value Then
                ' The test against channel 2 uses the same ascending or swapped bounds as the
                ' earlier passes.
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C2.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C2.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C2.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next
        '4'S LOOP INTEGRATOR
        If psintid = 20 Then
            ' Channel 3 against channel 4's single address when the ID is 20.
            For lintLoopIntegrator7 = 0 To fintVarAdress.Length() - 1 Step 1
                If fintVarAdress(lintLoopIntegrator7) = Me.nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
            Next
        ElseIf psintid = 33 Then
            For lintLoopIntegrator8 = 0 To fintVarAdress.Length() - 1 Step 1
                '1'S CASE
                If Me.nUDEndFinal_C4.Value > Me.nUDEndInit_C4.Value Then
                    If fintVarAdress(lintLoopIntegrator8) >= Me.nUDEndInit_C4.Value And fintVarAdress(lintLoopIntegrator8) <= Me.nUDEndFinal_C4.Value Then
                        MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                        Fun_BlnCheckAddress = True
                        Exit Function
                    End If
                    '2'S CASE
                ElseIf fintVarAdress(lintLoopIntegrator8) >= Me.nUDEndFinal_C4.Value And fintVarAdress(lintLoopIntegrator8) <= Me.nUDEndInit_C4.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
            Next
        End If

        '4'S CHANNEL, L4'S CASE
        lintL4Caso = 0
        ' Channel 4's array depends on psintid. ID 20 builds a one-element range at nUDEndInit_C4,
        ' and ID 33 builds the range from both controls in either order.
        If psintid = 20 Then
            ReDim fintVarAdress(CInt(Me.nUDEndInit_C4.Value))
            fintVarAdress(CInt(Me.nUDEndInit_C4.Value)) = CInt(Me.nUDEndInit_C4.Value)
        ElseIf psintid = 33 Then
            If Me.nUDEndFinal_C4.Value > Me.nUDEndInit_C4.Value Then
                ReDim fintVarAdress(CInt(Me.nUDEndFinal_C4.Value))
                For lintLoopIntegrator1 = CInt(Me.nUDEndInit_C4.Value) To CInt(Me.nUDEndFinal_C4.Value) Step 1
                    fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
                Next
            ElseIf Me.nUDEndFinal_C4.Value < Me.nUDEndInit_C4.Value Then
                ' Reversed channel 4 range: sized by the init value and filled upward from the
                ' final value.
                ReDim fintVarAdress(CInt(Me.nUDEndInit_C4.Value))
                For lintLoopIntegrator1 = CInt(Me.nUDEndFinal_C4.Value) To CInt(Me.nUDEndInit_C4.Value) Step 1
                    fintVarAdress(lintLoopIntegrator1) = lintLoopIntegrator1
                Next
            ElseIf Me.nUDEndFinal_C4.Value = Me.nUDEndInit_C4.Value Then
                ReDim fintVarAdress(CInt(Me.nUDEndFinal_C4.Value))
                fintVarAdress(CInt(Me.nUDEndFinal_C4.Value)) = CInt(Me.nUDEndFinal_C4.Value)
            End If
        End If
        '1'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C1.Value > Me.nUDEndInit_C1.Value Then
                ' Channel 4 is compared only with channels 1 to 3, so no channel is ever compared
                ' with itself.
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C1.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C1.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C1.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C1.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next
        '2'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C2.Value > Me.nUDEndInit_C2.Value Then
                ' Channel 4 against channel 2, using the same bounds logic as the other passes.
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C2.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C2.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C2.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C2.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next
        '3'S LOOP INTEGRATOR
        For lintLoopIntegrator6 = 0 To fintVarAdress.Length() - 1 Step 1
            '1'S CASE
            If Me.nUDEndFinal_C3.Value > Me.nUDEndInit_C3.Value Then
                ' Last comparison. If it passes, every pair of channels has been checked in both
                ' directions.
                If fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndInit_C3.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndFinal_C3.Value Then
                    MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                    Fun_BlnCheckAddress = True
                    Exit Function
                End If
                '2'S CASE
            ElseIf fintVarAdress(lintLoopIntegrator6) >= Me.nUDEndFinal_C3.Value And fintVarAdress(lintLoopIntegrator6) <= Me.nUDEndInit_C3.Value Then
                MsgBox("Please check the address range, because there is repeated addresses between channels. Send data cannot be continue.", MsgBoxStyle.Critical)
                Fun_BlnCheckAddress = True
                Exit Function
            End If
        Next
        ' Reached only when no pass found an overlap, which lets the caller go on to data
        ' validation.
        Fun_BlnCheckAddress = False
    End Function

    ''' <summary>
    ''' Starts a parameter send or stops one in progress; the button caption tells which. The
    ''' overlap check and data validation run only before a send. A Stop click always stops the
    ''' timers.
    ''' </summary>
    Private Sub cmdEnviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEnviar.Click
        Dim lintCheckId As Integer
        Dim lblnCheckAddress As Boolean
        Dim lblnValidarDados As Boolean

        ' The ID of the current node's first data entry decides whether the overlap check runs.
        ' Only IDs 20 and 33 run it.
        lintCheckId = typDataCurrent(0, gintIndexNode).ID
        If Me.cmdEnviar.Text = "Send" Then
            If lintCheckId = 20 Or lintCheckId = 33 Then
                lblnCheckAddress = Me.Fun_BlnCheckAddress(lintCheckId)
                ' A True result means the overlap was already reported to the user, so the click
                ' ends with the caption still reading Send.
                If lblnCheckAddress Then Exit Sub
            End If

            ' Validation runs for every node ID, after the overlap check where that applies.
            lblnValidarDados = Fun_ValidarTodosDados()
            If lblnValidarDados = False Then
                MsgBox("Wrong data! It is not possible to continue. Tracking: cmdEnviar_Click", MsgBoxStyle.Critical)
                Exit Sub
            End If
        End If
        ' The caption is tested again because the block above returns only on failure. Reaching
        ' here with Send means both checks passed.
        If Me.cmdEnviar.Text = "Send" Then
            ' The caption flips first so that the next click on this button takes the stop branch.
            Me.cmdEnviar.Text = "Stop"

            ' The first status bar item reports that a send is under way. The stop branch clears
            ' it.
            stbGeral.Items(0).Text = "Sending command to change parameters..."
            Me.progBar.Visible = True
            Me.progBar.Value = 0
            ' The start time and the progress value are reset before the progress timer is
            ' enabled, so each send starts its progress from zero.
            msngStartTime = 0
            tmrProgress.Enabled = True

            ' Enabling tmrCmdChangePrm is the step here that begins the send. This method
            ' transmits nothing itself.
            tmrCmdChangePrm.Enabled = True


        Else
            ' Stop branch: restores the Send caption, clears the status text and hides and zeroes
            ' the progress bar. No check or validation runs on this path.
            Me.cmdEnviar.Text = "Send"
            stbGeral.Items(0).Text = ""
            Me.progBar.Visible = False
            Me.progBar.Value = 0
            msngStartTime = 0
            tmrProgress.Enabled = False

            tmrCmdChangePrm.Enabled = False
        End If
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim lblnValidarDados As Boolean

        ' Runs the same full validation that a send requires, without starting any timer.
        lblnValidarDados = Fun_ValidarTodosDados()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes the form without validating or sending.
        Me.Close()
    End Sub

    Private Sub fraNetwork_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraNetwork.Enter

    End Sub

    Private Sub cmdPasswordNet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPasswordNet.Click
        Dim lstrPassword As String

        lstrPassword = InputBox("Please entry with a valid password:", "Password")

        ' The comparison ignores case (the digest of the lower-cased entry is compared). On a
        ' match, the field becomes editable and the button is disabled, so the field stays
        ' unlocked while the form is open.
        If Sha256Hex(LCase(lstrPassword)) = "cce0e7441eebeda9484d7bf6279fb73be0266b9d7ed6d170406bde934650b5de" Then
            Me.txtMacAddress.ReadOnly = False
            Me.cmdPasswordNet.Enabled = False
        Else
            ' A failed attempt leaves the MAC field read-only and the button enabled, so the user
            ' can try again.
            Me.txtMacAddress.ReadOnly = True
            MsgBox("Wrong password!", MsgBoxStyle.Exclamation)
            Me.cmdPasswordNet.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Same unlock as cmdPasswordNet_Click, but for the serial field, with the same fixed digest.
    ''' Each field needs its own successful entry, though one password opens both.
    ''' </summary>
    Private Sub cmdPwSerial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPwSerial.Click
        Dim lstrPassword As String

        lstrPassword = InputBox("Please entry with a valid password:", "Password")

        If Sha256Hex(LCase(lstrPassword)) = "cce0e7441eebeda9484d7bf6279fb73be0266b9d7ed6d170406bde934650b5de" Then
            ' On a match the serial field becomes editable and the button is disabled, so the
            ' field stays unlocked until the form closes.
            Me.txtSerialShow.ReadOnly = False
            Me.cmdPwSerial.Enabled = False
        Else
            ' On failure the serial field stays read-only and the button remains enabled for
            ' another attempt.
            Me.txtSerialShow.ReadOnly = True
            MsgBox("Wrong password!", MsgBoxStyle.Exclamation)
            Me.cmdPwSerial.Enabled = True
        End If
    End Sub

    Private Sub stbGeral_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles stbGeral.ItemClicked

    End Sub

    Private Sub gbFind_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gbFind.Enter

    End Sub

End Class
