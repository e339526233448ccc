''' <summary>
''' Stand-in for the marking software, the host program that drives the laser marker and that
''' VBINITestProgram commands through its automation INI file (section AUTOMATION). The real one
''' can't be had here. This one keeps the machine, the open design and its blocks as plain state,
''' answers each command key as Form1 expects, and marks a block by printing its text. A line typed
''' on standard input is the start switch; Ctrl+C ends it.
''' Start: mono MarkingSoftware.exe path/to/automation.ini
''' </summary>
Module MarkingSoftware
    Const Section As String = "AUTOMATION"
    Private ini As New IniFile
    Private connected As Boolean = False
    Private emergency As Boolean = False
    Private design As String = ""
    Private texts As String() = {}
    Private enables As String() = {}
    Private startswitch As New AutoResetEvent(False)

    Sub Main(args As String())
        If args.Length <> 1 Then
            Console.Error.WriteLine("usage: MarkingSoftware.exe automation.ini")
            Environment.Exit(2)
        End If
        ini.FileName = args(0)
        ' The status keys that Form1 reads are all there from the start.
        For Each key As String In {"MachineStatus", "DesignOpenCommandStatus", "MarkingStatus", "WaitforStartSwitch", "EndofMarking"}
            ini.WriteString(key, "0", Section)
        Next
        ini.WriteString("AppStatus", "1", Section)
        AddHandler Console.CancelKeyPress, Sub() ini.WriteString("AppStatus", "0", Section)
        Dim reader As New Thread(Sub()
                                     Do While Console.ReadLine() IsNot Nothing
                                         startswitch.Set()
                                     Loop
                                 End Sub)
        reader.IsBackground = True
        reader.Start()
        Console.WriteLine("Marking software running on " + ini.FileName + "; Ctrl+C ends it")
        Do
            Answer()
            Thread.Sleep(20)
        Loop
    End Sub

    Private Sub Answer()
        If ini.GetString("ConnectCommand", Section) = "1" Then
            connected = True
            ini.WriteString("MachineStatus", "1", Section)
            ini.WriteString("ConnectCommand", "0", Section)
            Console.WriteLine("Machine connected")
        End If
        If ini.GetString("DisConnectCommand", Section) = "1" Then
            connected = False
            ini.WriteString("MachineStatus", "0", Section)
            ini.WriteString("DisConnectCommand", "0", Section)
            Console.WriteLine("Machine disconnected")
        End If
        Dim designname As String = ini.GetString("DesignOpenCommand", Section)
        If designname.Length > 0 Then
            If File.Exists(designname) Then
                design = designname
                ini.WriteString("DesignOpenCommandStatus", "1", Section)
                Console.WriteLine("Design opened: " + design)
            Else
                ini.WriteString("ErrorMessage", "Design file not found: " + designname, Section)
            End If
            ini.WriteString("DesignOpenCommand", "", Section)
        End If
        If ini.GetString("UpdateDesignCommand", Section) = "1" Then
            ' Each block's value ends with '|', so the last piece of the split is empty.
            texts = ini.GetString("StringValuesforBlocks", Section).Split("|"c)
            enables = ini.GetString("EnableMarkingValuesforBlocks", Section).Split("|"c)
            ini.WriteString("UpdateDesignCommand", "0", Section)
        End If
        If ini.GetString("StartMarkingCommand", Section) = "1" Then
            ini.WriteString("StartMarkingCommand", "0", Section)
            Mark()
        End If
        If ini.GetString("TriggerEmReset", Section) = "1" Then
            emergency = False
            ini.WriteString("TriggerEmReset", "0", Section)
            Console.WriteLine("Emergency reset")
        End If
        If ini.GetString("TriggerStop", Section) = "1" Then
            ini.WriteString("TriggerStop", "0", Section)
        End If
    End Sub

    Private Sub Mark()
        If Not connected Then
            ini.WriteString("ErrorMessage", "Machine not connected", Section)
            Return
        End If
        If design.Length = 0 Then
            ini.WriteString("ErrorMessage", "No design open", Section)
            Return
        End If
        If emergency Then
            ini.WriteString("ErrorMessage", "Emergency: reset it before marking", Section)
            Return
        End If
        If ini.GetString("MarkonSwitch", Section) = "1" Then
            startswitch.Reset()
            ini.WriteString("WaitforStartSwitch", "1", Section)
            Console.WriteLine("Waiting for the start switch: press Enter")
            Do Until startswitch.WaitOne(20)
                If Stopped() Then Return
            Loop
        End If
        ini.WriteString("MarkingStatus", "1", Section)
        Console.WriteLine("Marking " + design)
        For i As Integer = 0 To Math.Min(texts.Length, enables.Length) - 1
            If enables(i) = "Y" Then
                Console.WriteLine("Block " + (i + 1).ToString() + ": " + texts(i))
                For wait As Integer = 1 To 50
                    If Stopped() Then Return
                    Thread.Sleep(20)
                Next
            End If
        Next
        ini.WriteString("EndofMarking", "1", Section)
        Console.WriteLine("End of marking")
    End Sub

    ''' <summary>
    ''' True when a stop was triggered: the trigger goes back to 0, the machine is left in its
    ''' emergency state and ErrorMessage says that marking stopped.
    ''' </summary>
    Private Function Stopped() As Boolean
        If ini.GetString("TriggerStop", Section) <> "1" Then Return False
        ini.WriteString("TriggerStop", "0", Section)
        emergency = True
        ini.WriteString("ErrorMessage", "Marking stopped", Section)
        Console.WriteLine("Marking stopped")
        Return True
    End Function
End Module
