Imports VBINITestProgram.IniFile
Imports System.Threading
Public Class Form1
    Private myini As New IniFile
    Dim delta As String = ""
    Dim star As String = ""
    Dim plusminus As String = ""
    Private ismacconnected As Boolean = False
    Public Sub New()
        MyBase.New()
        'This call is required by the designer.
        InitializeComponent()
        'Disable start marking
        button3.Enabled = False
        myini.FileName = textBox2.Text
    End Sub
    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        ' Each status key holds 0 or 1 as text, which GetString returns and is read here as a number.
        Dim appopen As Integer = myini.GetString("AppStatus", "AUTOMATION")
        If appopen = 0 Then
            MessageBox.Show("Marking Software Not Open,Cannot Continue", "Critical Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            'App is open now check if machine is connected 
            Dim MACHINESTAT As Integer = myini.GetString("MachineStatus", "AUTOMATION")
            ' The connect command is only sent when the status reads 0, but the wait below runs
            ' either way.
            If MACHINESTAT = 0 Then
                'Try connecting to device as it is currently not connected
                myini.WriteString("ConnectCommand", "1", "AUTOMATION")
            End If

            'wait for few milliseconds to let the device get connected
            Thread.Sleep(3000)

            'now check if machine is connected or not
            MACHINESTAT = myini.GetString("MachineStatus", "AUTOMATION")
            ' A status other than 0 or 1 matches neither branch, so no message is shown and the
            ' Start Marking button keeps its current state.
            If MACHINESTAT = 0 Then
                MessageBox.Show("Machine Not Connected", "Critical Error")
                ismacconnected = False
                'Disable the start marking button as machine is not connected
                button3.Enabled = False
            ElseIf MACHINESTAT = 1 Then

                MessageBox.Show("Machine Connected", "Informations")
                label4.Text = "Machine Connected"
                ismacconnected = True
                'Can enable start marking now as machine is connected
                button3.Enabled = True
            End If
        End If

    End Sub

    Private Sub button4_Click(sender As Object, e As EventArgs) Handles button4.Click
        Dim designname As String = textBox1.Text
        ' The same design path goes to both keys. The write to DesignOpenCommand is the one the
        ' app is expected to act on.
        myini.WriteString("DesignFileNamewithPath", designname, "AUTOMATION")
        myini.WriteString("DesignOpenCommand", designname, "AUTOMATION")
        Thread.Sleep(100)
        'Wait for sometime for the design to get opened
        Thread.Sleep(2000)
        Dim designopenstat As String
        'Check status
        Dim designstat As Integer = myini.GetString("DesignOpenCommandStatus", "AUTOMATION")
        'reset command to 0
        myini.WriteString("DesignOpenCommandStatus", "0", "AUTOMATION")
        'if design opening is not succesful, designstat will be returned as 0
        If designstat = 0 Then
            'check if there is any error msg
            designopenstat = myini.GetString("ErrorMessage", "AUTOMATION")
            ' The message is cleared after reading so that a later check does not see it again.
            myini.WriteString("ErrorMessage", "", "AUTOMATION")
            Thread.Sleep(100)
            If designopenstat.Length > 0 Then
                MessageBox.Show("Error Occured Err Msg. :" + designopenstat, "Error While Marking")
                label4.Text = "Error While Marking"
                ' A failed design open with a message ends the whole tool, not just this action.
                Application.Exit()
            End If
        Else
            label4.Text = "Designed Opened Successfuly"

        End If
    End Sub
    Private Sub button3_Click(sender As Object, e As EventArgs) Handles button3.Click
        ' Trim only guards against blank input. The values are sent untrimmed in StartMarking.
        If txtBlock1Value.Text.Trim() = "" Then
            MessageBox.Show("Please enter value for block 1", "Information")
            Exit Sub
        End If
        If txtBlock2Value.Text.Trim = "" Then
            MessageBox.Show("Please enter value for block 2", "Information")
            Exit Sub
        End If

        StartMarking()

    End Sub
    Private Sub button5_Click(sender As Object, e As EventArgs) Handles button5.Click
        myini.WriteString("TriggerStop", "1", "AUTOMATION")
    End Sub
    Private Sub button6_Click(sender As Object, e As EventArgs) Handles button6.Click
        myini.WriteString("TriggerEmReset", "1", "AUTOMATION")
    End Sub

    Private Sub textBox2_TextChanged(sender As Object, e As EventArgs) Handles textBox2.TextChanged
    End Sub

    Private Sub button2_Click(sender As Object, e As EventArgs) Handles button2.Click
        ' Disconnect is only sent after Connect has seen status 1, once for each connection.
        If ismacconnected Then
            myini.WriteString("DisConnectCommand", "1", "AUTOMATION")
            ismacconnected = False
            'Disable the start marking button as machine is not connected
            button3.Enabled = False
        End If

    End Sub
    Private Sub StartMarking()
        Dim block1value As String
        Dim block2value As String
        Dim errormessage As String = ""
        'reset erro message
        myini.WriteString("ErrorMessage", "", "AUTOMATION")
        ' Each block gets its text and an enable flag "Y", with '|' after each one. Texts "AB" and
        ' "12" give "AB|12|" and "Y|Y|", so positions must stay aligned.
        block1value = txtBlock1Value.Text + "|"
        block2value = "Y" + "|"
        block1value = block1value + txtBlock2Value.Text + "|"
        block2value = block2value + "Y" + "|"

        myini.WriteString("StringValuesforBlocks", block1value, "AUTOMATION")
        myini.WriteString("EnableMarkingValuesforBlocks", block2value, "AUTOMATION")
        'give enough time for the app to store values before sending update design command
        Thread.Sleep(100)
        myini.WriteString("UpdateDesignCommand", "1", "AUTOMATION")
        Thread.Sleep(100)
        Dim eomReceived As Boolean = False
        Dim emReceived As Boolean = False
        ' The status is reset before the start command so the wait below only ends on a fresh
        ' value written by the app.
        myini.WriteString("MarkingStatus", "0", "AUTOMATION")
        If checkBox1.Checked Then
            myini.WriteString("MarkonSwitch", "1", "AUTOMATION")
        Else
            myini.WriteString("MarkonSwitch", "0", "AUTOMATION")
        End If
        myini.WriteString("StartMarkingCommand", "1", "AUTOMATION")
        'wait for 'StartMarkingStatus' to set to 1 which is set after sending start marking command if there is any error else if continue to check for end of marking
        Dim startmarkingstat As Integer
        startmarkingstat = myini.GetString("MarkingStatus", "AUTOMATION")
        ' This loop polls without sleeping. It ends when the status is no longer 0 or when a
        ' non-empty error message appears.
        Do While startmarkingstat = 0
            startmarkingstat = myini.GetString("MarkingStatus", "AUTOMATION")
            'check if there is any error msg
            errormessage = myini.GetString("ErrorMessage", "AUTOMATION")
            Dim waiting As Integer
            waiting = myini.GetString("WaitforStartSwitch", "AUTOMATION")
            'if errormesage is null end this else set to 'Waiting for Start' Switch to be pressed
            If Not errormessage Is Nothing Then
                If errormessage.Length > 0 Then
                    myini.WriteString("ErrorMessage", "", "AUTOMATION")
                    label4.Text = "Marking Not Started"
                    Exit Do
                End If

            End If
            If waiting = 1 Then
                label4.Text = "Waiting for Start Switch to be pressed"
            End If
            'update form
            Application.DoEvents()
        Loop
        If Not errormessage Is Nothing Then
            If errormessage.Length > 0 Then
                myini.WriteString("ErrorMessage", "", "AUTOMATION")
                label4.Text = "Marking Not Started"
            End If

        End If
        ' WaitforStartSwitch is cleared whether marking started or not.
        myini.WriteString("WaitforStartSwitch", "0", "AUTOMATION")
        'if startmarking stat is successful proceed else will end here
        If startmarkingstat = 1 Then
            label4.Text = "Marking Started"
            'Marking has to be started now
            'Now wait for ether EndOfMarking or Emergency switch event 
            eomReceived = False
            emReceived = False
            ' This loop has no timeout. It ends only on EndofMarking = 1 or a non-empty error
            ' message. DoEvents lets the Stop and Reset Emergency buttons write their triggers
            ' while it runs.
            Do While eomReceived = False
                'check if there is any error msg
                errormessage = myini.GetString("ErrorMessage", "AUTOMATION")
                'This has to be populated by the app after all blocks have been marked.
                Dim endofmarking As Integer
                endofmarking = myini.GetString("EndofMarking", "AUTOMATION")
                If endofmarking = 1 Then 'if EndofMarking is set to 1 inidicates EndofMarking hence exit loop 
                    'reset end of marking trigger
                    myini.WriteString("EndofMarking", "0", "AUTOMATION")
                    label4.Text = "Marking Completed"
                    eomReceived = True
                    Exit Do
                End If
                If Not errormessage Is Nothing Then
                    If errormessage.Length > 0 Then
                        myini.WriteString("ErrorMessage", "", "AUTOMATION")
                        label4.Text = "Emergency Pressed"
                        Exit Do
                    End If

                End If

                'update form
                Application.DoEvents()
                'check after every 200 miliseconds
                Thread.Sleep(200)
            Loop
        End If
        'marking has been complete or there was an error and marking was not started



    End Sub

    Private Sub textBox2_Validated(sender As Object, e As EventArgs) Handles textBox2.Validated
        ' The file is re-pointed only when the path box is validated. Until then the designer
        ' default set in New is used.
        myini.FileName = textBox2.Text
        Dim appopen As Integer = myini.GetString("AppStatus", "AUTOMATION")
        If appopen = 0 Then
            label4.Text = "App Not Open"

        Else
            label4.Text = "App Is Open"

        End If
    End Sub


End Class
