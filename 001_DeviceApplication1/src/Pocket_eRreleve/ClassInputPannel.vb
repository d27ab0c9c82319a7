' Wraps a Windows CE soft input panel so callers can show, hide or toggle the on-screen keyboard;
' each operation only sets the panel's Enabled flag and swallows any exception.
Namespace Pocket_eRreleve
    Public Class ClassInputPannel
        Friend WithEvents ipSIP As New Microsoft.WindowsCE.Forms.InputPanel

        Public Sub ShowSIP()
            Try
                ipSIP.Enabled = True
            Catch ex As Exception
            End Try
        End Sub

        Public Sub HideSIP()
            Try
                ipSIP.Enabled = False
            Catch ex As Exception
            End Try
        End Sub

        Public Function ChangeState() As Boolean
            Try
                If ipSIP.Enabled Then
                    Me.HideSIP()
                Else
                    Me.ShowSIP()
                End If
                ' Reports the state read back after the toggle; if anything throws, the function
                ' ends without a Return and yields the default False.
                Return ipSIP.Enabled
            Catch ex As Exception
            End Try
        End Function

    End Class
End Namespace
