' Persists the application settings as XML in a file next to the executable, encrypted with the
' Crypt class and the module's pass constant. SaveConfig copies the shared fields of ConfigApp and
' ConfigBD into elements under one Config root, and LoadConfig reads the same tag names back into
' those fields. Any element that is absent yields a default chosen in LoadConfig, so older or
' partial files still load. The two methods must keep the same tag names and the same text formats
' for the round trip to work.
Imports System.Xml
Imports cryptFile

Module Config
    Public Const pass As String = "<CONFIG_ENCRYPTION_PASSWORD>"

    Private ReadOnly Property XmlFileEncrypt() As String
        Get
            Return Aplicacion.CarpetaEjecutable & "\TeltaVik.config"
        End Get
    End Property

    ''' <summary>
    ''' Errors are shown to the user in a message box and not rethrown, so callers cannot tell
    ''' whether the save succeeded.
    ''' </summary>
    Public Sub SaveConfig()
        Try
            Dim cr As Crypt
            'Creamos el texto xml
            Dim xml As New Text.StringBuilder
            ' The writer fills the StringBuilder, which is later encrypted as a whole instead of
            ' being written straight to disk.
            Dim writer As XmlWriter = XmlWriter.Create(xml)

            writer.WriteStartDocument()
            writer.WriteStartElement("Config")

            ' Non-string values are converted to text when passed: Booleans become "True" or
            ' "False" and enums their number, such as "1" for Local. LoadConfig's CBool and CInt
            ' parse these forms back.
            writeXmlElement(writer, "PrimeraEjecucion", ConfigApp.PrimeraEjecucion)
            writeXmlElement(writer, "ModoEjecucion", ConfigApp.ModoEjecucion)
            writeXmlElement(writer, "LANG", ConfigApp.LANG)
            writeXmlElement(writer, "Sponsorizado", ConfigApp.Sponsorizado)
            writeXmlElement(writer, "SponsorNombre", ConfigApp.SponsorNombre)
            writeXmlElement(writer, "SponsorLogo", ConfigApp.SponsorLogo)
            writeXmlElement(writer, "SponsorLink", ConfigApp.SponsorLink)

            writeXmlElement(writer, "VacacionesTipo", ConfigApp.VacacionesTipo)
            writeXmlElement(writer, "AñoDefault", ConfigApp.AñoDefault)

            writeXmlElement(writer, "AbrirCalendarioAuto", ConfigApp.AbrirCalendarioAuto)
            writeXmlElement(writer, "AbrirAppMaximizada", ConfigApp.AbrirAppMaximizada)
            writeXmlElement(writer, "OmitirMensajeNuevaVersionAlIniciar", ConfigApp.OmitirMensajeNuevaVersionAlIniciar)

            writeXmlElement(writer, "CodCliente", ConfigApp.CodCliente)
            writeXmlElement(writer, "PasswordCliente", ConfigApp.PasswordCliente)
            ' The Date is turned into text using the current culture, and CDate reads it back the
            ' same way, so both must run under the same culture.
            writeXmlElement(writer, "FechaNuevaVersion", ConfigApp.FechaNuevaVersion)
            writeXmlElement(writer, "ImpresionesCalendarioVeces", ConfigApp.ImpresionesCalendarioVeces)
            writeXmlElement(writer, "ImpresionesCalendarioMax", ConfigApp.ImpresionesCalendarioMax)

            writeXmlElement(writer, "NumeroEjecuciones", ConfigApp.NumeroEjecuciones)

            ' In Cloud mode the database elements are not written, so on the next load they take
            ' their defaults.
            If ConfigApp.ModoEjecucion = ConfigApp.ModosEjecucion.Local Then
                writeXmlElement(writer, "BDConfig", ConfigBD.BDConfig)
                writeXmlElement(writer, "Autenticacion", ConfigBD.Autenticacion)
                writeXmlElement(writer, "RutaBD", ConfigBD.RutaBD)
                writeXmlElement(writer, "Usuario", ConfigBD.Usuario)
                writeXmlElement(writer, "Password", ConfigBD.Password)
            End If

            writer.WriteEndElement()
            ' Close flushes the buffered output, so it must come before xml.ToString.
            writer.Close()

            'Encriptamos el contenido
            cr = New Crypt
            cr.FileEncrypt(XmlFileEncrypt, xml.ToString, pass)
        Catch ex As Exception
            Dim msg As Object
            msg = "Error al guardar la configuración del programa" & vbCrLf & vbCrLf
            msg &= "Detalles del error:" & vbCrLf & ex.Message
            MessageBox.Show(msg, Aplicacion.APPName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' SaveConfig's other half. A missing, unreadable or undecryptable file gives the defaults of
    ''' a first run: Cloud mode with the public demo account.
    ''' </summary>
    Public Sub LoadConfig()
        Dim doc As New XmlDocument
        Try
            ' If decryption or parsing fails, doc stays empty and every read below falls back to
            ' its default.
            doc.LoadXml(New Crypt().FileDecrypt(XmlFileEncrypt, pass))
        Catch ex As Exception
        End Try

        ConfigApp.PrimeraEjecucion = CBool(readXmlElement(doc, "PrimeraEjecucion", "True"))
        ' The enum default is passed as a String parameter, so it arrives as "0".
        ConfigApp.ModoEjecucion = CInt(readXmlElement(doc, "ModoEjecucion", ConfigApp.ModosEjecucion.Cloud))
        ConfigApp.LANG = readXmlElement(doc, "LANG", "ES")
        ConfigApp.Sponsorizado = CBool(readXmlElement(doc, "Sponsorizado", "False"))
        ConfigApp.SponsorNombre = readXmlElement(doc, "SponsorNombre", "")
        ConfigApp.SponsorLogo = readXmlElement(doc, "SponsorLogo", "")
        ConfigApp.SponsorLink = readXmlElement(doc, "SponsorLink", "")

        ConfigApp.VacacionesTipo = CInt(readXmlElement(doc, "VacacionesTipo", "0"))
        ConfigApp.AñoDefault = CInt(readXmlElement(doc, "AñoDefault", Date.Today.Year))

        ConfigApp.AbrirCalendarioAuto = CBool(readXmlElement(doc, "AbrirCalendarioAuto", "False"))
        ConfigApp.AbrirAppMaximizada = CBool(readXmlElement(doc, "AbrirAppMaximizada", "False"))
        ConfigApp.OmitirMensajeNuevaVersionAlIniciar = CBool(readXmlElement(doc, "OmitirMensajeNuevaVersionAlIniciar", "False"))

        ConfigApp.CodCliente = readXmlElement(doc, "CodCliente", "DEMO")
        ConfigApp.PasswordCliente = readXmlElement(doc, "PasswordCliente", "DEMO")
        ConfigApp.FechaNuevaVersion = CDate(readXmlElement(doc, "FechaNuevaVersion", Date.MinValue))
        ConfigApp.ImpresionesCalendarioVeces = CInt(readXmlElement(doc, "ImpresionesCalendarioVeces", "0"))
        ConfigApp.ImpresionesCalendarioMax = CInt(readXmlElement(doc, "ImpresionesCalendarioMax", "10"))

        ConfigApp.NumeroEjecuciones = CInt(readXmlElement(doc, "NumeroEjecuciones", "0"))

        ConfigBD.BDConfig = CBool(readXmlElement(doc, "BDConfig", "False"))
        ConfigBD.Autenticacion = CInt(readXmlElement(doc, "Autenticacion", ConfigBD.tipoAutenticacion.SQL))
        ConfigBD.RutaBD = readXmlElement(doc, "RutaBD", "")
        ' The database name is never stored and is always reset here.
        ConfigBD.NombreBD = "TeltaVik"
        ConfigBD.Usuario = readXmlElement(doc, "Usuario", "")
        ConfigBD.Password = readXmlElement(doc, "Password", "")
    End Sub

    ''' <summary>
    ''' GetElementsByTagName searches the whole document, so only the first element with that name
    ''' is used. An element that exists but is empty returns "" and does not get the default.
    ''' </summary>
    Private Function readXmlElement(ByVal doc As XmlDocument, ByVal tagName As String, ByVal defaultValue As String) As String
        Dim nList As XmlNodeList = doc.GetElementsByTagName(tagName)
        If nList.Count = 0 Then
            Return defaultValue
        Else
            Return nList(0).InnerText
        End If
    End Function

    Private Sub writeXmlElement(ByVal writer As XmlWriter, ByVal tagName As String, ByVal value As String)
        writer.WriteStartElement(tagName)
        ' WriteValue escapes characters such as < and &, so the text in InnerText matches the
        ' original value on load.
        writer.WriteValue(value)
        writer.WriteEndElement()
    End Sub


End Module
