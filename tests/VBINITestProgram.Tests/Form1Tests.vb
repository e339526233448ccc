''' <summary>
''' Each job of Form1 as the program joins it: the control's event runs its Handles method. Where a
''' job waits for the marking software, the test writes the software's answers into its INI file.
''' </summary>
Public Class Form1Tests
    Private ReadOnly ini As New IniFile With {.FileName = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName, "automation.ini")}
    Private ReadOnly form As New Form1()

    Private Sub Write(ParamArray pairs As String())
        For Each pair As String In pairs
            ini.WriteString(pair.Split("="c)(0), pair.Split("="c)(1), "AUTOMATION")
        Next
    End Sub

    Private Function Read(key As String) As String
        Return ini.GetString(key, "AUTOMATION")
    End Function

    ''' <summary>Raises a control's event the way a click or leaving the box does.</summary>
    Private Sub Raise(name As String, method As String)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Controls(name), {EventArgs.Empty})
    End Sub

    ''' <summary>Types the INI file's path into "Auto file with path" and leaves the box.</summary>
    Private Sub PointAtIni()
        form.Controls("textBox2").Text = ini.FileName
        Raise("textBox2", "OnValidated")
    End Sub

    ''' <summary>
    ''' The marking software on another thread: a step "?key=value" waits until the file holds that
    ''' value, a step "key=value" writes it.
    ''' </summary>
    Private Function Software(ParamArray steps As String()) As Tasks.Task
        Return Tasks.Task.Run(Sub()
                                  For Each [step] As String In steps
                                      If [step].StartsWith("?") Then
                                          Do Until Read([step].Substring(1).Split("="c)(0)) = [step].Split("="c)(1)
                                              Thread.Sleep(5)
                                          Loop
                                      Else
                                          Write([step])
                                      End If
                                  Next
                              End Sub)
    End Function

    ''' <summary>Connect has found the machine (its path ends in a MessageBox): Start Marking is enabled.</summary>
    Private Sub Connected()
        form.Controls("button3").Enabled = True
        form.Controls("txtBlock1Value").Text = "AB"
        form.Controls("txtBlock2Value").Text = "12"
    End Sub

    <Fact>
    Public Sub PathCheckTellsWhetherTheAppIsOpen()
        Write("AppStatus=1")
        PointAtIni()
        Assert.Equal("App Is Open", form.Controls("label4").Text)

        Write("AppStatus=0")
        Raise("textBox2", "OnValidated")
        Assert.Equal("App Not Open", form.Controls("label4").Text)
    End Sub

    <Fact>
    Public Sub ConnectWaitsForTheMachineThenDisconnectSendsItsCommand()
        Write("AppStatus=1", "MachineStatus=0")
        PointAtIni()
        Dim answers = Software("?ConnectCommand=1", "MachineStatus=1")

        Using boxes As New MessageBoxes()
            Raise("button1", "OnClick")
            Assert.Equal({"Informations"}, boxes.Captions)
        End Using

        Assert.True(answers.Wait(0))
        Assert.Equal("Machine Connected", form.Controls("label4").Text)
        Assert.True(form.Controls("button3").Enabled)
        Raise("button2", "OnClick")
        Assert.Equal("1", Read("DisConnectCommand"))
    End Sub

    <Fact>
    Public Sub ConnectWithTheSoftwareClosedStopsAtItsError()
        Write("AppStatus=0", "MachineStatus=0")
        PointAtIni()

        Using boxes As New MessageBoxes()
            Raise("button1", "OnClick")
            Assert.Equal({"Critical Error"}, boxes.Captions)
        End Using

        Assert.Equal("", Read("ConnectCommand"))
    End Sub

    <Fact>
    Public Sub OpenDesignSendsThePathAndReadsTheStatus()
        Write("AppStatus=1", "DesignOpenCommandStatus=1")
        PointAtIni()
        form.Controls("textBox1").Text = "/designs/plate.sed"

        Raise("button4", "OnClick")

        Assert.Equal("Designed Opened Successfuly", form.Controls("label4").Text)
        Assert.Equal("/designs/plate.sed", Read("DesignOpenCommand"))
        Assert.Equal("/designs/plate.sed", Read("DesignFileNamewithPath"))
        Assert.Equal("0", Read("DesignOpenCommandStatus"))
    End Sub

    <Fact>
    Public Sub StartMarkingOnTheSwitchRunsToCompletion()
        Write("AppStatus=1", "WaitforStartSwitch=0", "EndofMarking=0")
        PointAtIni()
        Connected()
        CType(form.Controls("checkBox1"), CheckBox).Checked = True
        Dim answers = Software("?StartMarkingCommand=1", "EndofMarking=1", "MarkingStatus=1")

        Raise("button3", "OnClick")

        Assert.True(answers.Wait(0))
        Assert.Equal("Marking Completed", form.Controls("label4").Text)
        Assert.Equal("AB|12|", Read("StringValuesforBlocks"))
        Assert.Equal("Y|Y|", Read("EnableMarkingValuesforBlocks"))
        Assert.Equal("1", Read("UpdateDesignCommand"))
        Assert.Equal("1", Read("MarkonSwitch"))
        Assert.Equal("0", Read("EndofMarking"))
    End Sub

    <Fact>
    Public Sub AnErrorBeforeTheStartMeansMarkingNotStarted()
        Write("AppStatus=1", "WaitforStartSwitch=0")
        PointAtIni()
        Connected()
        Dim answers = Software("?StartMarkingCommand=1", "ErrorMessage=No design open")

        Raise("button3", "OnClick")

        Assert.True(answers.Wait(0))
        Assert.Equal("Marking Not Started", form.Controls("label4").Text)
        Assert.Equal("", Read("ErrorMessage"))
        Assert.Equal("0", Read("MarkonSwitch"))
    End Sub

    <Fact>
    Public Sub StopMarkingDuringMarkingTriggersTheStop()
        Write("AppStatus=1", "WaitforStartSwitch=1", "EndofMarking=0")
        PointAtIni()
        Connected()
        ' BeginInvoke needs the window's handle.
        Dim handle As IntPtr = form.Handle
        ' Once the form has cleared WaitforStartSwitch, it waits for the end of marking; then the
        ' user presses Stop Marking, and the software answers the trigger with its error.
        Dim answers = Tasks.Task.Run(Sub()
                                         Software("?StartMarkingCommand=1", "MarkingStatus=1", "?WaitforStartSwitch=0").Wait()
                                         form.BeginInvoke(Sub() Raise("button5", "OnClick"))
                                         Software("?TriggerStop=1", "ErrorMessage=Marking stopped").Wait()
                                     End Sub)

        Raise("button3", "OnClick")

        Assert.True(answers.Wait(0))
        Assert.Equal("Emergency Pressed", form.Controls("label4").Text)
        Assert.Equal("", Read("ErrorMessage"))
    End Sub

    <Fact>
    Public Sub ResetEmergencyTriggersTheReset()
        Write("AppStatus=1")
        PointAtIni()

        Raise("button6", "OnClick")

        Assert.Equal("1", Read("TriggerEmReset"))
    End Sub
End Class
