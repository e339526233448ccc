''' <summary>
''' The marking controller as Form1 holds it in `machine`: the five methods note their calls, the
''' nine events are raised by the test, and BlockNumber, BlockType and BlockText, which Form1 reaches
''' late-bound, are plain properties.
''' </summary>
Public Class Controller
    Implements Newcosmic19
    ''' <summary>
    ''' Each of the five methods appends its name and arguments in call order. Tests compare the
    ''' whole list, so any unexpected call fails them.
    ''' </summary>
    Public ReadOnly Calls As New List(Of String)
    Public Property BlockNumber As Short
    Public Property BlockType As Integer
    Public Property BlockText As String = "before"

    ''' <summary>
    ''' For each event, VB creates a private field named after the event plus "Event", and Raise
    ''' reads that field by reflection.
    ''' </summary>
    Public Event destroyed_1 As INewcosmic19Events_destroyed_1EventHandler Implements INewcosmic19Events_Event.destroyed_1
    Public Event objectNameChanged As INewcosmic19Events_objectNameChangedEventHandler Implements INewcosmic19Events_Event.objectNameChanged
    Public Event MachineState As INewcosmic19Events_MachineStateEventHandler Implements INewcosmic19Events_Event.MachineState
    Public Event ErrorEmitted As INewcosmic19Events_ErrorEmittedEventHandler Implements INewcosmic19Events_Event.ErrorEmitted
    Public Event MarkingComplete As INewcosmic19Events_MarkingCompleteEventHandler Implements INewcosmic19Events_Event.MarkingComplete
    Public Event MarkingStopped As INewcosmic19Events_MarkingStoppedEventHandler Implements INewcosmic19Events_Event.MarkingStopped
    Public Event MarkingStarted As INewcosmic19Events_MarkingStartedEventHandler Implements INewcosmic19Events_Event.MarkingStarted
    Public Event WaitingforStartSwitch As INewcosmic19Events_WaitingforStartSwitchEventHandler Implements INewcosmic19Events_Event.WaitingforStartSwitch
    Public Event DebugMessage As INewcosmic19Events_DebugMessageEventHandler Implements INewcosmic19Events_Event.DebugMessage

    ''' <summary>Fires the event of that name with its arguments.</summary>
    Public Sub Raise(name As String, ParamArray args As Object())
        ' The field holds Nothing until a handler is attached, so the form must already be wired
        ' to this controller. The arguments must match the delegate's parameters in count and
        ' type, as in Raise("ErrorEmitted", 17, "Lens too hot").
        CType(Me.GetType().GetField(name + "Event", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Me), [Delegate]).DynamicInvoke(args)
    End Sub

    Public Function ConnecttoMachine(p_ipaddress As String) As Integer Implements INewcosmic19.ConnecttoMachine
        Calls.Add("ConnecttoMachine " + p_ipaddress)
        Return 0
    End Function

    Public Sub DisConnect() Implements INewcosmic19.DisConnect
        Calls.Add("DisConnect")
    End Sub

    Public Function StartMarking(p_issimulate As Boolean, Optional p_isswitch As Object = Nothing) As Integer Implements INewcosmic19.StartMarking
        ' & turns Booleans into "True" or "False" and Nothing into an empty string. The form must
        ' therefore pass the switch flag explicitly to produce "StartMarking False False".
        Calls.Add("StartMarking " & p_issimulate & " " & p_isswitch)
        Return 0
    End Function

    Public Function AssignDesign(p_designnamewithpath As String) As Integer Implements INewcosmic19.AssignDesign
        Calls.Add("AssignDesign " + p_designnamewithpath)
        Return 0
    End Function

    Public Sub ResetEmergency() Implements INewcosmic19.ResetEmergency
        Calls.Add("ResetEmergency")
    End Sub
End Class
