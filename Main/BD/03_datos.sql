-- Seed data: roles, the main admin (admin/admin), the built-in shifts, mail settings and template, version.
-- sDescription is a LANG key (frmAdministracionMod translates it); ids 1..4 in order (SelectedIndex = id - 1).
INSERT INTO TB_OPERATOR_PRIVILEGE (nPrivilegeIdn, sName, sDescription) VALUES
 (1, N'Administrador', N'sMsgRolAdministrador'),
 (2, N'Gestor', N'sMsgRolGestor'),
 (3, N'Empleado', N'sMsgRolEmpleado'),
 (4, N'Jefe de departamento', N'sMsgRolJefeDept')
GO
-- sPassword = lower-case hex MD5 of the ASCII bytes of 'admin' (Admin.getMD5).
INSERT INTO TB_OPERATOR (sUserID, sPassword, nUserIdn, nPrivilegeIdn, especial) VALUES
 (N'admin', N'21232f297a57a5a743894a0e4a801fc3', 0, 1, N'ADMIN')
GO
INSERT INTO TB_USER_LANG (usuario, codLang) VALUES (N'admin', N'ES')
GO
-- Built-in shifts (especial not NULL): ids fixed for the calendars' 3-digit codes.
-- 'VM' counts half a holiday day by itself, so it is not an EsVacaciones shift.
SET IDENTITY_INSERT TURNOS ON
GO
INSERT INTO TURNOS (idTurno, codigo, nombre, color, nTramos, horas, tramo1HoraE, tramo1HorquillaE, tramo1HoraS, tramo1HorquillaS, EsVacaciones, especial, ordre) VALUES
 (1, N'L', N'Laborable', N'255|255|255', 1, N'8:0', N'7:30', N'7:30', N'15:30', N'15:30', 0, N'L', 1),
 (2, N'FS', N'Fin de semana', N'191|191|191', 0, N'0:0', NULL, NULL, NULL, NULL, 0, N'FS', 2),
 (3, N'FES', N'Festivo', N'255|0|0', 0, N'0:0', NULL, NULL, NULL, NULL, 0, N'FES', 3),
 (4, N'V', N'Vacaciones', N'0|176|80', 0, N'0:0', NULL, NULL, NULL, NULL, 1, N'V', 4),
 (5, N'VM', N'Vacaciones medio día', N'146|208|80', 1, N'4:0', N'8:0', N'8:0', N'12:0', N'12:0', 0, N'VM', 5),
 (6, N'A', N'Ausente', N'255|192|0', 0, N'0:0', NULL, NULL, NULL, NULL, 0, N'A', 6)
GO
SET IDENTITY_INSERT TURNOS OFF
GO
INSERT INTO ConfigMAIL (id, servidor, usuario, email, password, password2) VALUES (1, N'127.0.0.1', N'', N'', N'', N'')
GO
-- [año] and [empleado] are replaced when the report mails each employee's calendar.
INSERT INTO MailPlantillaCalendario (id, asunto, cuerpo, pie) VALUES
 (1, N'Calendario laboral [año] - [empleado]', N'Hola [empleado]:<br/><br/>Le adjuntamos su calendario laboral del año [año].', N'Un saludo.')
GO
INSERT INTO VERSION (Version) VALUES (N'1.0.0.0')
GO
