Imports System.Reflection
Imports System.Windows.Forms

' Runs an action and answers the message box it opens, as a user would; returns the box's text,
' or Nothing where none opened. Mono keeps the text in its message box form's msgbox_text.
Public Module MessageBoxes
    Public Function Answered(action As Action) As String
        Dim message As String = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms
                    If open.GetType().Name = "MessageBoxForm" Then
                        message = CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open))
                        open.Close()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        action()
        timer.Dispose()
        Return message
    End Function
End Module
