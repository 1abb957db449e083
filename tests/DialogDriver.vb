''' <summary>
''' Answers the dialogs that the code under test opens, as a user would: a timer on the UI
''' thread, which keeps ticking inside each ShowDialog and MsgBox, offers the newest visible form
''' to the next step; a step that takes it gives back what to do, which runs once the tick is over.
''' </summary>
Public Class DialogDriver
    Implements IDisposable

    Private ReadOnly steps As New Queue(Of Func(Of Form, Action))
    Private ReadOnly Deadline As Date = Now.AddSeconds(20)
    Private WithEvents Ticker As New System.Windows.Forms.Timer With {.Interval = 100}
    ''' <summary>The text of each message box answered, in turn.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    ''' <summary>The dialogs that no step took, closed at the deadline.</summary>
    Public ReadOnly Unanswered As New List(Of String)

    Public Sub New(ParamArray answers() As Func(Of Form, Action))
        Messages.Clear()
        For Each reply In answers
            steps.Enqueue(reply)
        Next
        Ticker.Start()
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return steps.Count
        End Get
    End Property

    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        If Application.OpenForms.Count = 0 Then Return
        Dim top As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If Now > Deadline AndAlso top.Visible Then
            Unanswered.Add(top.GetType().Name)
            top.Close()
        End If
        If steps.Count = 0 OrElse Not top.Visible Then Return
        Dim act As Action = steps.Peek()(top)
        If act Is Nothing Then Return
        steps.Dequeue()
        top.BeginInvoke(act)
    End Sub

    ''' <summary>On a form of type T: runs fill, then clicks the button of that name.</summary>
    Public Shared Function Click(Of T As Form)(button As String, Optional fill As Action(Of T) = Nothing) As Func(Of Form, Action)
        Return Function(f)
                   If Not TypeOf f Is T Then Return Nothing
                   Return Sub()
                              If fill IsNot Nothing Then fill(CType(f, T))
                              CType(Find(f, button), Button).PerformClick()
                          End Sub
               End Function
    End Function

    ''' <summary>Answers a message box with the button of that text, noting its message.</summary>
    Public Shared Function Answer(Optional button As String = "OK") As Func(Of Form, Action)
        Return Function(f)
                   If f.GetType().Name <> "MessageBoxForm" Then Return Nothing
                   Return Sub()
                              Messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                              For Each c As Control In f.Controls
                                  If TypeOf c Is Button AndAlso c.Text = button Then CType(c, Button).PerformClick()
                              Next
                          End Sub
               End Function
    End Function

    Public Shared Function Find(f As Control, name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>Types a key that LicenceKeyCheck refuses into a licence dialog.</summary>
    Public Shared Sub WrongKey(f As Form)
        Find(f, "tboxKey1").Text = "ABCDEF"
        Find(f, "tboxKey2").Text = "GHJKLM"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
