Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs a test body on its own UI thread (so My.Forms default instances are fresh for each test)
''' and answers the modal dialogs and message boxes that the program's handlers show.
''' </summary>
Public Module Gui
    Private ReadOnly Handlers As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    ''' <summary>Texts of the message boxes shown during the current Run.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to each message box (Yes/OK by default).</summary>
    Public MsgAnswer As DialogResult = DialogResult.Yes

    Public Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Dim tm As New Windows.Forms.Timer With {.Interval = 50}
                                AddHandler tm.Tick, AddressOf Answer
                                tm.Start()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    tm.Stop()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        f.Dispose()
                                    Next
                                End Try
                            End Sub)
        Handlers.Clear()
        Messages.Clear()
        MsgAnswer = DialogResult.Yes
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then
            Throw New Exception(failure.Message, failure)
        End If
    End Sub

    ''' <summary>When a form of type T is shown modally, run the handler on it once.</summary>
    Public Sub OnShown(Of T As Form)(ByVal handler As Action(Of T))
        Handlers.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) handler(CType(f, T))))
    End Sub

    ''' <summary>Calls a form's (private) event handler as the control's event would.</summary>
    Public Sub Click(ByVal target As Object, ByVal handlerName As String, Optional ByVal e As EventArgs = Nothing)
        Dim m = target.GetType().GetMethod(handlerName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            m.Invoke(target, New Object() {target, If(e, EventArgs.Empty)})
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Sub

    ''' <summary>Types text into a grid cell as the user does: focus, current cell, edit, commit.</summary>
    Public Sub TypeInto(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer, ByVal text As String)
        g.Focus()
        g.CurrentCell = g(col, row)
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.EndEdit()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Not f.Modal Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim fld = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                Messages.Add(If(fld Is Nothing, f.Text, CStr(fld.GetValue(f))))
                f.DialogResult = MsgAnswer
                Return
            End If
            For i As Integer = 0 To Handlers.Count - 1
                If Handlers(i).Key Is f.GetType() Then
                    Dim h = Handlers(i).Value
                    Handlers.RemoveAt(i)
                    h(f)
                    Return
                End If
            Next
        Next
    End Sub
End Module
