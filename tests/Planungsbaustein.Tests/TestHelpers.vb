''' <summary>
''' Answers the message boxes that the program's code shows while a test runs it: each box's text is
''' kept in Texts and the box is closed with the answer given (OK by default).
''' </summary>
Friend Class MsgAnswer
    Implements IDisposable
    Friend ReadOnly Texts As New List(Of String)
    Friend Answer As DialogResult
    Private ReadOnly timer As New Timer With {.Interval = 50}

    Friend Sub New(Optional answer As DialogResult = DialogResult.OK)
        Me.Answer = answer
        AddHandler timer.Tick, AddressOf closeBoxes
        timer.Start()
    End Sub

    Private Sub closeBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible AndAlso f.Tag IsNot "answered" Then
                f.Tag = "answered"
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Friend ReadOnly Property AllText As String
        Get
            Return String.Join(vbLf, Texts)
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
