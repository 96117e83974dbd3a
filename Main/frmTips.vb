''' <summary>
''' Shows a randomly chosen tip page in the browser on load; the next button then steps through the
''' pages in order and wraps around, with CURRENT holding the shown index for both handlers.
''' </summary>
Public Class frmTips

    Dim MIN As Integer = 0
    Dim MAX As Integer = 9
    Dim CURRENT As Integer

    Private Sub frmTips_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CURRENT = GetRandom(MIN, MAX)
        LoadUrl(CURRENT)
    End Sub

    Private Sub LoadUrl(ByVal r As Integer)
        Dim p As String = "http://www.ixberen.example/Tips/Tips" & r & ".html"
        WebBrowser1.Url = New System.Uri(p)
    End Sub
    Private Sub btSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSiguiente.Click
        CURRENT = CURRENT + 1
        ' For example, 9 becomes 10, which is past MAX, so the index restarts at MIN, 0.
        If CURRENT > MAX Then CURRENT = MIN
        LoadUrl(CURRENT)
    End Sub


    Private Function GetRandom(ByVal lowValue As Integer, ByVal highValue As Integer) As Integer
        Dim Generator As System.Random = New System.Random()
        ' Next excludes highValue, so on load this picks 0 through 8.
        Return Generator.Next(lowValue, highValue)
    End Function
End Class
