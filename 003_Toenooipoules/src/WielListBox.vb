''' <summary>
''' A ListBox that hands its MouseWheel handlers a HandledMouseEventArgs, as Windows does and as Form1's wheel handlers
''' expect; Mono hands a plain MouseEventArgs. A handler that sets Handled keeps the list from scrolling by itself.
''' </summary>
Public Class WielListBox
    Inherits ListBox

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        Dim wiel As New HandledMouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)
        MyBase.OnMouseWheel(wiel)
    End Sub
End Class
