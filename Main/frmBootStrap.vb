' Runs application start-up from a splash form, doing the slow work on the background worker
' bwLoad while the form stays responsive. The form's Load event starts the worker, which loads the
' configuration first and then, in Cloud mode only, checks the web service and compares client
' versions. Progress text reaches the form through ProgressChanged, and RunWorkerCompleted then
' either reports an error or opens frmLogin and closes the splash. Settings flow through the
' shared ConfigApp and ConfigBD objects.
Imports Main.Aplicacion
Imports Main.TeltaVik

Public Class frmBootStrap

    Private Sub frmBootStrap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starting the worker here keeps the form's painting and progress updates on the UI thread
        ' while loading runs elsewhere.
        bwLoad.RunWorkerAsync()
    End Sub

    Private Sub bwLoad_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwLoad.DoWork
        loadConfig()
        ' The 75 and 100 reports follow each other with no work between them, so the bar jumps
        ' straight to the end once the web service checks return.
        bwLoad.ReportProgress(25, "cargando configuración...")
        'comprobar que el webservice está disponible (sólo en modo cloud)
        ChecksWS()
        bwLoad.ReportProgress(75, "inicializando...")
        bwLoad.ReportProgress(100, "arrancando la aplicación...")
        ' The half-second pause keeps the final status text on screen before the completion
        ' handler closes the form.
        Threading.Thread.Sleep(500)
    End Sub

    Private Sub loadConfig()
        Config.LoadConfig()
        ' The file is read only on a first run in Local mode, one line per setting in a fixed
        ' order: authentication type, database path, user, password.
        If ConfigApp.PrimeraEjecucion And ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local Then
            Dim fi As New IO.FileInfo("c:\windows\Temp\TeltaVik.config")
            If fi.Exists Then
                Dim sr As New IO.StreamReader("c:\windows\Temp\TeltaVik.config")
                Dim tipoAuth As String
                tipoAuth = sr.ReadLine
                ' Any first line other than exactly "SQL", including an empty or missing line,
                ' selects Windows authentication.
                If tipoAuth = "SQL" Then
                    ConfigBD.Autenticacion = ConfigBD.tipoAutenticacion.SQL
                Else
                    ConfigBD.Autenticacion = ConfigBD.tipoAutenticacion.Windows
                End If
                ConfigBD.RutaBD = sr.ReadLine
                ConfigBD.Usuario = sr.ReadLine
                ConfigBD.Password = sr.ReadLine
                ' A missing fourth line reads as Nothing, so the password falls back to an empty
                ' string.
                If ConfigBD.Password = Nothing Then ConfigBD.Password = ""
                sr.Close()
            End If
        End If
    End Sub

    'Comprobaciones relacionadas con el webservice
    Private Sub ChecksWS()
        Dim ws As New TeltaVik.TeltaVik
        Try
            ' Only Cloud mode has a case, so in every other mode this method does nothing.
            Select Case ConfigApp.ModoEjecucion
                Case ConfigApp.ModosEjecucion.Cloud
                    'comprobar si está disponible.
                    If Not ws.CheckAlive() Then
                        Throw New Exception("El webservice no ha podido abrir una conexión con la base de datos")
                    Else
                        Dim clientVersion As ClientInfo
                        clientVersion = ws.GetClientVersion()
                        comprobarNuevaVersion(clientVersion)
                    End If
            End Select
        Catch ex As Exception
            ' The Catch handles a failed CheckAlive as well as any exception from the web calls or
            ' the version check, then shows the detail and asks the application to exit.
            Dim msg As String
            msg = "No se ha podido conectar con el servidor de base de datos."
            msg &= " Si el problema persiste pongase en contacto con nosotros."
            msg &= vbNewLine & vbNewLine & "Detalle del error: " & ex.Message
            MessageBox.Show(msg, APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
        End Try
    End Sub

    Private Sub comprobarNuevaVersion(ByVal info As ClientInfo)
        ' ALERTS ?
        If ConfigApp.OmitirMensajeNuevaVersionAlIniciar = True Then Exit Sub
        ' CHECK VERSION NUMBER
        If info.Version <> APPVersion Then
            Dim versionApp As System.Version = My.Application.Info.Version
            ' An assembly major version of 6 skips every version prompt.
            If versionApp.Major = 6 Then Exit Sub
            Dim msg
            ' NEW MAJOR OR MINOR VERSION ?
            If info.Major <> versionApp.Major Or info.Minor <> versionApp.Minor Then

                ' Ha pasado un tiempo desde la última vez que se mostró el aviso..
                Dim cur As Date = Date.Today
                Dim diff As TimeSpan = cur.Subtract(ConfigApp.FechaNuevaVersion)

                If diff.TotalDays >= 7 Then
                    ' Nueva versión...
                    msg = "Existe una nueva versión de Vacacional Premium disponible para descargar"
                    msg &= " ¿Desea descargarla ahora?"
                    Dim result = MessageBox.Show(msg, APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If result = DialogResult.Yes Then
                        abrirUrlDescarga(info.DownloadUrl)
                        Application.Exit()
                    Else
                        ' Only declining the notice stores today's date. Accepting it exits, so
                        ' the date is never stored.
                        ConfigApp.FechaNuevaVersion = Date.Today
                    End If
                End If
            ElseIf info.MajorRevision <> versionApp.Build Then
                ' There is a build update 
                msg = "Existe una actualización urgente para Vacacional Premium que debe descargar para seguir utilizando el programa."
                msg &= " ¿Desea descargarla ahora?"
                Dim result = MessageBox.Show(msg, APPName, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If result = DialogResult.Yes Then
                    abrirUrlDescarga(info.DownloadUrl)
                End If
                Application.Exit()
            End If
        End If
    End Sub

    Private Shared Sub abrirUrlDescarga(ByVal url As String)
        Dim destino As System.Uri = Nothing
        ' Only absolute http or https addresses are opened; anything else is ignored without a
        ' message.
        If System.Uri.TryCreate(url, System.UriKind.Absolute, destino) AndAlso
            (destino.Scheme = System.Uri.UriSchemeHttp OrElse destino.Scheme = System.Uri.UriSchemeHttps) Then
            AbrirConSistema(destino.AbsoluteUri)
        End If
    End Sub

    Private Sub bwLoad_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwLoad.ProgressChanged
        Me.ProgressBar1.Value = e.ProgressPercentage
        ' UserState carries the status text passed with each ReportProgress call.
        Me.lbInfo.Text = e.UserState
    End Sub

    Private Sub bwLoad_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwLoad.RunWorkerCompleted
        ' A failure while loading ends the start with its message instead of opening the login
        ' with half the configuration.
        If e.Error IsNot Nothing Then
            MessageBox.Show("Error al cargar la configuración del programa" & vbCrLf & vbCrLf & "Detalles del error:" & vbCrLf & e.Error.Message, APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        Dim frm As frmLogin = New frmLogin
        ' The splash is hidden and repainted before the login form is shown, so the two forms
        ' never appear together.
        Me.Visible = False
        Me.Refresh()

        frm.Show()

        Me.Close()
    End Sub
End Class
