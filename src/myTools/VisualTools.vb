' NextFocus steps forward through Parent's tab order from StartCtrl. It focuses the first named
' control that is a tab stop, enabled and visible.
Option Compare Text
Namespace myTools
Public Class VisualTools

    Public Shared Sub NextFocus(Parent As Control, StartCtrl As Control)

        Dim Result As Control
        Dim NextC As Control

        NextC = StartCtrl
        Try
            Do
                Result = Parent.GetNextControl(NextC, True)
                ' GetNextControl returns Nothing past the last control. Equals then throws, the
                ' outer Catch absorbs it, and focus stays put.
                If Result.Equals(NextC) Then
                    Exit Sub
                Else
                    NextC = Result
                End If

                ' Controls without a Name are skipped and the search continues.
                If Result.Name <> "" AndAlso Result.Name IsNot Nothing AndAlso Parent.Controls.Find(Result.Name, True) IsNot Nothing Then
                    Try
                        If Result.TabStop And Result.Enabled And Result.Visible Then
                            Exit Do
                        End If
                    Catch ex As Exception
                    End Try
                End If

            Loop

            Result.Focus()

        Catch ex As Exception

        End Try
    End Sub

End Class
End Namespace
