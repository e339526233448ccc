' A Windows Forms window drives a marking machine through a Newcosmic19 object held in the machine
' field. The Connect button creates that object and asks it to connect. The other buttons first
' call ismachinecreated, then assign a design, block number or block text, start marking, or reset
' an emergency. The machine reports back through events whose handlers write to labels. The
' MachineState handler keeps ismachineconn up to date, and both Connect and form closing read it
' to decide whether to disconnect first.
Imports Cosmic191Lib

Public Class Form1
    ''' <summary>
    ''' Because the field is declared WithEvents, the Handles clauses below attach to whatever
    ''' object it holds, so assigning a new object in Connect moves every handler onto that object.
    ''' </summary>
    Public WithEvents machine As Newcosmic19

    ''' <summary>
    ''' Only the MachineState handler writes this field, so it reflects the last state the machine
    ''' reported, not whether Connect was clicked.
    ''' </summary>
    Public ismachineconn As Boolean = False
    Private Sub btn_assigndesign_Click(sender As Object, e As EventArgs) Handles btn_assigndesign.Click
        If Not ismachinecreated() Then Exit Sub
        ' Text made only of spaces counts as empty here, but the untrimmed text is what gets
        ' passed to AssignDesign.
        If txt_designname.Text.Trim().Count = 0 Then
            MessageBox.Show("Please give the design name with path")
        Else
            Dim value As Integer = machine.AssignDesign(txt_designname.Text)
            ' A return of 0 means the design was assigned; any other value is a failure.
            If value = 0 Then
                lbl_dsgassigned.Text = "Design Assigned Successfully"
            Else
                lbl_dsgassigned.Text = "Design Not Assigned"
            End If

        End If

    End Sub

    Private Sub btn_connect_Click(sender As Object, e As EventArgs) Handles btn_connect.Click
        ' The machine of an earlier Connect is disconnected before a new one takes its place.
        If ismachineconn = True Then
            machine.DisConnect()
        End If
        ' ismachineconn keeps its old value until the new object raises MachineState.
        machine = New Newcosmic19
        machine.ConnecttoMachine("192.168.1.60")

    End Sub

    Private Sub btn_discon_Click(sender As Object, e As EventArgs) Handles btn_discon.Click
        If Not ismachinecreated() Then Exit Sub
        machine.DisConnect()
    End Sub


    Private Sub btn_startmarking_Click(sender As Object, e As EventArgs) Handles btn_startmarking.Click
        If Not ismachinecreated() Then Exit Sub
        ' This call and the Switch button's call differ only in the second argument, which is
        ' False here and True there.
        machine.StartMarking(False, False)
    End Sub

    Private Sub machine_ErrorEmitted(p_ErrNum As Integer, p_ErrDescript As String) Handles machine.ErrorEmitted
        ' Events can arrive on a thread other than the one that owns the label. In that case the
        ' update goes through Invoke, which runs it on the UI thread and waits for it to finish.
        If lbl_error.InvokeRequired Then
            lbl_error.Invoke(Sub()
                                  ' Error number 5 with the description "x" would show as "5:x".
                                  lbl_error.Text = p_ErrNum.ToString() + ":" + p_ErrDescript
                              End Sub)
        Else
            lbl_error.Text = p_ErrNum.ToString() + ":" + p_ErrDescript
        End If
    End Sub

    Private Sub machine_MachineState(p_isConnected As Boolean) Handles machine.MachineState
        ' The flag is stored before any marshalling, so it is written on whichever thread raised
        ' the event.
        ismachineconn = p_isConnected
        If p_isConnected = True Then
            If lbl_machinestate.InvokeRequired Then
                lbl_machinestate.Invoke(Sub()
                                            lbl_machinestate.Text = "Connected"
                                        End Sub)
            Else
                lbl_machinestate.Text = "Connected"
            End If
        Else
            If lbl_machinestate.InvokeRequired Then
                lbl_machinestate.Invoke(Sub()
                                            lbl_machinestate.Text = "Not Connected"
                                        End Sub)
            Else
                lbl_machinestate.Text = "Not Connected"
            End If
        End If

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The machine is disconnected on close only if its last reported state was connected.
        If ismachineconn = True Then
            machine.DisConnect()
        End If
    End Sub

    Private Sub machine_MarkingComplete() Handles machine.MarkingComplete
        If lbl_marking.InvokeRequired Then
            lbl_marking.Invoke(Sub()
                                   lbl_marking.Text = "Marking Complete"
                               End Sub)
        Else
            lbl_marking.Text = "Marking Complete"
        End If
    End Sub

    Private Sub machine_MarkingStarted() Handles machine.MarkingStarted
        ' This handler writes to lbl_socketstate. The complete, stopped and waiting handlers all
        ' share lbl_marking, so each of those replaces the previous message.
        If lbl_socketstate.InvokeRequired Then
            lbl_socketstate.Invoke(Sub()
                                        lbl_socketstate.Text = "Marking Started"
                                    End Sub)
        Else
            lbl_socketstate.Text = "Marking Started"
        End If

    End Sub

    Private Sub machine_MarkingStopped() Handles machine.MarkingStopped
        If lbl_marking.InvokeRequired Then
            lbl_marking.Invoke(Sub()
                                   lbl_marking.Text = "Marking stopped"
                               End Sub)
        Else
            lbl_marking.Text = "Marking stopped"
        End If
    End Sub

    Private Sub machine_WaitingforStartSwitch() Handles machine.WaitingforStartSwitch
        If lbl_marking.InvokeRequired Then
            lbl_marking.Invoke(Sub()
                                   lbl_marking.Text = "Waiting for Start Switch. Please press the start switch"
                               End Sub)
        Else
            lbl_marking.Text = "Waiting for Start Switch. Please press the start switch"
        End If



    End Sub

    Private Sub btn_switch_Click(sender As Object, e As EventArgs) Handles btn_switch.Click
        If Not ismachinecreated() Then Exit Sub
        ' Same call as Start Marking, but with True as the second argument.
        machine.StartMarking(False, True)
    End Sub

    Private Sub btn_assignblkno_Click(sender As Object, e As EventArgs) Handles btn_assignblkno.Click
        If Not ismachinecreated() Then Exit Sub
        ' Empty or non-numeric text and values outside -32768 to 32767 are refused.
        Dim blocknumber As Short
        If Short.TryParse(txt_blocknumber.Text, blocknumber) Then
            machine.BlockNumber = blocknumber
        Else
            MessageBox.Show("Please give the block number from -32768 to 32767")
        End If
    End Sub

    Private Sub btn_assigntext_Click(sender As Object, e As EventArgs) Handles btn_assigntext.Click
        If Not ismachinecreated() Then Exit Sub
        ' TextLength counts spaces, so unlike the design name check, text made only of spaces is
        ' accepted here.
        If txt_marktext.TextLength > 0 Then
            ' The text is assigned only when BlockType reads 11. For any other value the click
            ' does nothing and shows no message.
            If machine.BlockType = 11 Then
                machine.BlockText = txt_marktext.Text

            End If

        End If

    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not ismachinecreated() Then Exit Sub
        ' Button1 is the only caller of ResetEmergency.
        machine.ResetEmergency()
    End Sub

    Private Function ismachinecreated() As Boolean
        ' Every button but Connect needs the machine that Connect creates.
        If machine Is Nothing Then
            MessageBox.Show("Please connect to the machine first")
        End If
        ' The function returns the same test that decided whether to show the message, so callers
        ' only need to exit when it is False.
        Return machine IsNot Nothing
    End Function
End Class
