Public Class PrintForm
    Public Enum PrintMode_ENUM
        FitToPage
    End Enum
    Public Sub New(ByVal f As Form)
    End Sub
    Public Sub PrintPreview(ByVal a As Boolean, ByVal m As PrintMode_ENUM, ByVal n As String, ByVal o As Object)
    End Sub
End Class
