''' <summary>
''' Closes each MessageBox that a job shows and notes its caption: a WinForms Timer's Tick runs
''' inside the box's modal loop, where the box is an open form of its own.
''' </summary>
Public Class MessageBoxes
    Implements IDisposable
    Public ReadOnly Captions As New List(Of String)
    Private ReadOnly timer As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New()
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(open) open.Modal).ToList()
                                       Captions.Add(box.Text)
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
