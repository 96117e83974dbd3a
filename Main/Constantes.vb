Module Constantes
    ''' <summary>
    ''' Values equal the Keys members, so a cast compares directly with KeyEventArgs.KeyCode.
    ''' </summary>
    Public Enum KeyCode
        [Enter] = Keys.Enter
        F9 = Keys.F9
        F10 = Keys.F10
        F11 = Keys.F11
    End Enum


    ''' <summary>
    ''' Calendar level, as stored in CALENDARIO_TURNO.nivel.
    ''' </summary>
    Public Enum eNivelOrg
        GENERAL = 0
        DEPT = 1
        USER = 2
    End Enum

    ''' <summary>
    ''' Passed to frmConfigMailTemplate as its mode: Calendarios opens it read-only, Vacaciones to edit.
    ''' </summary>
    Public Enum TipoInforme
        Calendarios = BDInterfazLink.Modo.Consulta
        Vacaciones = BDInterfazLink.Modo.Edicion
    End Enum

    'Colores para el menu
    Public colorBarraMenu As Color = Color.Gray
    Public colorCabeceraGrid As Color = Color.White

    'Fuente negrita para el grid de turnos
    Public boldTurnosMod As New Font("Calibri", 8.5, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
    ''' <summary>
    ''' These fonts are created once and shared by every grid that uses them.
    ''' </summary>
    Public regularTurnosMod As New Font("Calibri", 8.5, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

End Module
