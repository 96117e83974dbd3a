Imports System.Reflection

''' <summary>
''' Drives the program's forms as a user does: runs a step and answers the modal dialogs it opens.
''' Message boxes are answered with Respuesta (by result or caption; else their first button) and their texts kept in
''' Mensajes; any other modal form is handed once to the step's dialog handler.
''' </summary>
Friend Module Pantalla
    Public Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.Yes

    Public Sub Ejecutar(paso As Action, Optional dialogo As Action(Of Form) = Nothing)
        Dim vistos As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub() Responder(dialogo, vistos)
        t.Start()
        Try
            paso()
            Application.DoEvents()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    Private Sub Responder(dialogo As Action(Of Form), vistos As HashSet(Of Form))
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse vistos.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                vistos.Add(f)
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim botones = f.Controls.OfType(Of Button)().ToList()
                Dim b = botones.FirstOrDefault(Function(x) x.DialogResult = Respuesta OrElse x.Text.Replace("&", "") = Respuesta.ToString())
                If b Is Nothing Then b = botones.First()
                f.BeginInvoke(New Action(AddressOf b.PerformClick))
            ElseIf f.Modal AndAlso dialogo IsNot Nothing Then
                vistos.Add(f)
                f.BeginInvoke(dialogo, f)
            End If
        Next
    End Sub

    ''' <summary>The last message box text seen, or "" when none was.</summary>
    Public Function UltimoMensaje() As String
        Return If(Mensajes.Count = 0, "", Mensajes(Mensajes.Count - 1))
    End Function
End Module
