''' <summary>
''' Keeps application-wide session state and assembly information in one module, so any code in the
''' project reads and writes the same values without holding an instance. The enums give the numbers
''' that the Integer properties store. Every property is a plain backed field with no validation,
''' and each one keeps its Integer or string default until it is first assigned.
''' </summary>
Friend Module Aplicacion

    ''' <summary>
    ''' Numbering starts at 1, so an unassigned Rol (0) matches no role.
    ''' </summary>
    Public Enum roles
        administrador = 1
        operador = 2
        empleado = 3
        jefeDept = 4
    End Enum

    Public Enum seccionesAyuda
        calendario
        configuracion
        trabajador
        turnos
    End Enum

    ''' <summary>
    ''' Members are numbered implicitly from 0 to 15, so inserting one in the middle shifts the
    ''' values of all later members.
    ''' </summary>
    Public Enum subSeccionesAyuda
        calendario_borrar
        calendario_edicion
        calendario_nuevo
        calendario_turnos
        configuracion_administracion
        configuracion_conexion
        configuracion_correo
        configuracion_general
        trabajador_edicion
        trabajador_exportar
        trabajador_importar
        turnos_horasExtra
        turnos_horas
        turnos_horquilla
        turnos_nuevo
        turnos_tramos
    End Enum

    Public Idioma As String
    Public MsgError As String

    'Info Versión
    Public ReadOnly Property APPName() As String
        Get
            Return My.Application.Info.Title
        End Get
    End Property
    Public ReadOnly Property APPVersion() As String
        Get
            Return My.Application.Info.Version.ToString
        End Get
    End Property
    Public ReadOnly Property CarpetaEjecutable() As String
        Get
            Return My.Application.Info.DirectoryPath
        End Get
    End Property

    Private _rol As Integer
    ''' <summary>
    ''' Holds a roles value as its number, for example roles.jefeDept is stored as 4.
    ''' </summary>
    Property Rol() As Integer
        Get
            Return _rol
        End Get
        Set(ByVal value As Integer)
            _rol = value
        End Set
    End Property

    Private _idUsuario As Integer
    Property IdUsuario() As Integer
        Get
            Return _idUsuario
        End Get
        Set(ByVal value As Integer)
            _idUsuario = value
        End Set
    End Property

    Private _idDepartamento As Integer
    Property IdDepartamento() As Integer
        Get
            Return _idDepartamento
        End Get
        Set(ByVal value As Integer)
            _idDepartamento = value
        End Set
    End Property

    Private _seccionAyuda As Integer
    ''' <summary>
    ''' Holds a seccionesAyuda value as its number; its default of 0 equals calendario, so an unset
    ''' section reads as calendario.
    ''' </summary>
    Property seccionAyuda() As Integer
        Get
            Return _seccionAyuda
        End Get
        Set(ByVal value As Integer)
            _seccionAyuda = value
        End Set
    End Property

    Private _subSeccionAyuda As Integer
    Property subSeccionAyuda() As Integer
        Get
            Return _subSeccionAyuda
        End Get
        Set(ByVal value As Integer)
            _subSeccionAyuda = value
        End Set
    End Property

    Private _usuarioSesion As String
    Property usuarioSesion() As String
        Get
            Return _usuarioSesion
        End Get
        Set(ByVal value As String)
            _usuarioSesion = value
        End Set
    End Property

End Module
