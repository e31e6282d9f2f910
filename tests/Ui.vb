Imports System.Threading

''' <summary>
''' Runs a call that shows dialogs on a thread of its own, and hands each form that opens while it
''' runs to Answer, from a timer, the way a user would meet it.
''' </summary>
Friend Module Ui
    Function Run(Of T)(Show As Func(Of T), Answer As Action(Of Form)) As T
        Dim Result As T
        Dim Failure As Exception = Nothing
        Dim Worker As New Thread(
            Sub()
                Dim Seen As List(Of Form) = Application.OpenForms.Cast(Of Form).ToList()
                Using Tick As New Windows.Forms.Timer With {.Interval = 150}
                    AddHandler Tick.Tick,
                        Sub()
                            For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                If F.Visible AndAlso Not Seen.Contains(F) Then
                                    Seen.Add(F)
                                    ' Answered from the message loop, so that the timer goes on
                                    ' ticking for the dialogs that this answer opens.
                                    F.BeginInvoke(New MethodInvoker(
                                        Sub()
                                            Try
                                                Answer(F)
                                            Catch ex As Exception
                                                Failure = ex
                                                F.DialogResult = DialogResult.Abort
                                            End Try
                                        End Sub))
                                End If
                            Next
                        End Sub
                    Tick.Start()
                    Try
                        Result = Show()
                    Catch ex As Exception
                        Failure = ex
                    End Try
                End Using
            End Sub)
        Worker.SetApartmentState(ApartmentState.STA)
        Worker.Start()
        If Not Worker.Join(60000) Then Throw New TimeoutException("the dialog was not answered")
        If Failure IsNot Nothing Then Throw New Exception("failed in the dialog: " & Failure.Message, Failure)
        Return Result
    End Function

    Sub Run(Show As Action, Answer As Action(Of Form))
        Run(Function()
                Show()
                Return True
            End Function, Answer)
    End Sub
End Module
