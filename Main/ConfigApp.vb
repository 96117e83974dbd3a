''' <summary>
''' Shared settings that LoadConfig fills at startup and SaveConfig writes back; MaxEmpleados is not
''' handled by either. EsDemo is true when CodCliente is "DEMO", which is also the value used when
''' no configuration can be read.
''' </summary>
Module ConfigApp
    Public PrimeraEjecucion As Boolean
    Public ModoEjecucion As ModosEjecucion
    Public LANG As String
    Public AñoDefault As Integer
    Public AbrirCalendarioAuto As Boolean
    Public OmitirMensajeNuevaVersionAlIniciar As Boolean
    Public AbrirAppMaximizada As Boolean
    Public VacacionesTipo As Integer 'Tipos de descuento de vacaciones (valores a disfrutar por año)

    Public CodCliente As String
    Public PasswordCliente As String
    Public FechaNuevaVersion As Date

    Public ImpresionesCalendarioMax As Integer
    Public ImpresionesCalendarioVeces As Integer
    Public NumeroEjecuciones As Integer

    Public MaxEmpleados As Integer

    Public Sponsorizado As Boolean
    Public SponsorNombre, SponsorLogo, SponsorLink As String

    Public ReadOnly Property EsDemo() As Boolean
        Get
            Return (CodCliente = "DEMO")
        End Get
    End Property

    ''' <summary>
    ''' The numeric values are what the configuration file stores, and Cloud (0) is the default on
    ''' load.
    ''' </summary>
    Public Enum ModosEjecucion
        Cloud = 0
        Local = 1
    End Enum
End Module
