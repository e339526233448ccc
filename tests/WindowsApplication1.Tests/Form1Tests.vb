''' <summary>
''' Each job of Form1 on the controller that it holds in `machine`: a control's event runs its
''' Handles method, and the controller's events reach the form through its WithEvents wiring.
''' Connect creates the COM object itself, which Mono cannot do, so it has no test here.
''' </summary>
Public Class Form1Tests
    ''' <summary>
    ''' Each test gets a fresh controller and a form already holding it, so a test that needs the
    ''' not-connected state clears machine itself.
    ''' </summary>
    Private ReadOnly controller As New Controller()
    Private ReadOnly form As New Form1 With {.machine = controller}

    ''' <summary>Clicks the button of that name.</summary>
    Private Sub Click(name As String)
        ' OnClick is protected, so it is reached by reflection. It raises Click, which runs the
        ' form's Handles method without showing the form. The name must belong to a direct child
        ' of the form.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.Controls(name), {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub AssignDesignSendsTheNameAndRefusesABlankOne()
        form.Controls("txt_designname").Text = "/designs/plate.sed"
        Click("btn_assigndesign")
        Assert.Equal({"AssignDesign /designs/plate.sed"}, controller.Calls)
        Assert.Equal("Design Assigned Successfully", form.Controls("lbl_dsgassigned").Text)

        form.Controls("txt_designname").Text = "   "
        Using boxes As New MessageBoxes()
            Click("btn_assigndesign")
            ' One box with an empty caption means the whitespace-only name counts as blank.
            Assert.Equal({""}, boxes.Captions)
        End Using
        ' The list is unchanged, so the blank name never reached AssignDesign.
        Assert.Equal({"AssignDesign /designs/plate.sed"}, controller.Calls)
    End Sub

    <Fact>
    Public Sub EachButtonBeforeConnectAsksForTheConnection()
        form.machine = Nothing
        form.Controls("txt_marktext").Text = "AB12"
        Dim names As String() = {"btn_assigndesign", "btn_startmarking", "btn_switch", "Button1", "btn_discon", "btn_assignblkno", "btn_assigntext"}

        Using boxes As New MessageBoxes()
            For Each name As String In names
                Click(name)
            Next
            ' Every one of the seven buttons must show exactly one box and must not throw while
            ' machine is Nothing.
            Assert.Equal(Enumerable.Repeat("", names.Length), boxes.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub ABlockNumberThatIsNoShortIsRefused()
        Using boxes As New MessageBoxes()
            ' "seven" does not parse, and 40000 is above Short.MaxValue (32767), so both are
            ' refused. BlockNumber keeps its default of 0.
            For Each text As String In {"seven", "40000"}
                form.Controls("txt_blocknumber").Text = text
                Click("btn_assignblkno")
            Next
            Assert.Equal({"", ""}, boxes.Captions)
        End Using
        Assert.Equal(0S, controller.BlockNumber)
    End Sub

    <Fact>
    Public Sub EachButtonReachesTheControllerWithItsArguments()
        form.Controls("txt_blocknumber").Text = "7"

        For Each name As String In {"btn_startmarking", "btn_switch", "Button1", "btn_discon", "btn_assignblkno"}
            Click(name)
        Next

        ' Five clicks give only four entries because btn_assignblkno sets the BlockNumber property
        ' late-bound instead of calling a recorded method. btn_startmarking sends False for the
        ' switch and btn_switch sends True.
        Assert.Equal({"StartMarking False False", "StartMarking False True", "ResetEmergency", "DisConnect"}, controller.Calls)
        Assert.Equal(7S, controller.BlockNumber)
    End Sub

    <Fact>
    Public Sub MarkingTextIsSetOnlyForATextBlock()
        form.Controls("txt_marktext").Text = "AB12"
        ' Per this test, 3 is not a text block type, so the text is not sent.
        controller.BlockType = 3
        Click("btn_assigntext")
        Assert.Equal("before", controller.BlockText)

        ' Type 11 accepts text, but an empty text box is still refused.
        controller.BlockType = 11
        form.Controls("txt_marktext").Text = ""
        Click("btn_assigntext")
        Assert.Equal("before", controller.BlockText)

        form.Controls("txt_marktext").Text = "AB12"
        Click("btn_assigntext")
        Assert.Equal("AB12", controller.BlockText)
    End Sub

    <Fact>
    Public Sub TheControllersEventsShowInTheLabels()
        controller.Raise("MachineState", True)
        Assert.Equal("Connected", form.Controls("lbl_machinestate").Text)
        controller.Raise("MachineState", False)
        Assert.Equal("Not Connected", form.Controls("lbl_machinestate").Text)
        controller.Raise("ErrorEmitted", 17, "Lens too hot")
        Assert.Equal("17:Lens too hot", form.Controls("lbl_error").Text)
        controller.Raise("MarkingStarted")
        Assert.Equal("Marking Started", form.Controls("lbl_socketstate").Text)
        controller.Raise("WaitingforStartSwitch")
        Assert.Equal("Waiting for Start Switch. Please press the start switch", form.Controls("lbl_marking").Text)
        ' The completion argument is not shown in the label.
        controller.Raise("MarkingComplete", 1200)
        Assert.Equal("Marking Complete", form.Controls("lbl_marking").Text)
        controller.Raise("MarkingStopped")
        Assert.Equal("Marking stopped", form.Controls("lbl_marking").Text)
    End Sub

    <Fact>
    Public Sub AnEventFromAnotherThreadGoesThroughTheWindow()
        ' Invoke needs the label's handle; the test thread pumps its messages until the raise has returned.
        Dim handle As IntPtr = form.Controls("lbl_error").Handle
        ' The event is raised on a pool thread, so the form's handler has to pass the update to
        ' the UI thread.
        Dim raise = Task.Run(Sub() controller.Raise("ErrorEmitted", 4, "Door open"))
        Do Until raise.IsCompleted
            Application.DoEvents()
        Loop
        ' Wait rethrows any exception thrown by the handler on the pool thread.
        raise.Wait()
        Assert.Equal("4:Door open", form.Controls("lbl_error").Text)
    End Sub

    <Fact>
    Public Sub ClosingDisconnectsOnlyAConnectedMachine()
        ' Reading Handle creates the window. Close then sends the close message so the form's
        ' closing handler runs; without a handle, Close only disposes the form.
        Dim handle As IntPtr = form.Handle
        controller.Raise("MachineState", True)
        ' The last state reported is not connected, so closing must not call DisConnect.
        controller.Raise("MachineState", False)
        form.Close()
        Assert.Empty(controller.Calls)

        Dim other As New Controller()
        Dim connected As New Form1 With {.machine = other}
        ' The value is assigned only to force the second form's window to be created.
        handle = connected.Handle
        other.Raise("MachineState", True)
        connected.Close()
        Assert.Equal({"DisConnect"}, other.Calls)
    End Sub
End Class
