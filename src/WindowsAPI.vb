Namespace Global.WindowsAPI

    Public Class Mouse

        Private Declare Function SetCursorPos Lib "User32.dll" (ByVal x As Integer, ByVal y As Integer) As Integer

        ' Sets the pointer to the given screen point.
        Public Shared Sub Move(x As Integer, y As Integer)
            SetCursorPos(x, y)
        End Sub

    End Class

End Namespace
