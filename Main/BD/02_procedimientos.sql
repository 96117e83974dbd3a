-- Calendar grid (frmCalendario): Calendario, holiday days, taken, pending, PK1 (-1 general, department or user id),
-- PK2 (year, NULL when that calendar does not exist yet), Nivel (0 general, 1 department, 2 user).
-- @nDeptId / @nUserId -1 = all.
CREATE PROCEDURE CargarGridCalendarios @anyo INT, @nDeptId INT, @nUserId INT
AS
BEGIN
  SELECT N'General' AS Calendario, G.nDiasVac, G.nDiasVacDisfrutadas, G.nDiasVacPendientes, -1 AS PK1, G.Anyo AS PK2, 0 AS Nivel
  FROM (SELECT @anyo AS Anyo) Y LEFT JOIN CALENDARIO_GENERAL G ON G.Anyo = Y.Anyo
  WHERE @nDeptId = -1
  UNION ALL
  SELECT D.sName, C.nDiasVac, C.nDiasVacDisfrutadas, C.nDiasVacPendientes, D.nDepartmentIdn, C.Anyo, 1
  FROM TB_USER_DEPT D LEFT JOIN CALENDARIO_DEPT C ON C.codDept = D.nDepartmentIdn AND C.Anyo = @anyo
  WHERE @nDeptId = -1 OR D.nDepartmentIdn = @nDeptId
  UNION ALL
  SELECT U.sUserName, C.nDiasVac, C.nDiasVacDisfrutadas, C.nDiasVacPendientes, U.nUserIdn, C.Anyo, 2
  FROM TB_USER U LEFT JOIN CALENDARIO_USUARIOS C ON C.codUsu = U.nUserIdn AND C.Anyo = @anyo
  WHERE (@nDeptId = -1 OR U.nDepartmentIdn = @nDeptId) AND (@nUserId = -1 OR U.nUserIdn = @nUserId)
  ORDER BY Nivel, Calendario
END
GO
-- Shifts with their day count in one calendar (same columns as Turnos.CargarGridTurnosCalendarioModoNuevo):
-- idTurno, codigo, nombre, color, colorAux, dias, especial, ordre, horas, HorasAsignadas.
CREATE PROCEDURE CargarGridTurnosCalendario @anyo INT, @nivel INT, @nDeptId INT, @nUserId INT
AS
BEGIN
  SELECT T.idTurno, T.codigo, T.nombre, T.color, '' AS colorAux, ISNULL(CT.nDiasAsignados, 0) AS dias, T.especial, T.ordre, T.horas, 0.0 AS HorasAsignadas
  FROM TURNOS T LEFT JOIN CALENDARIO_TURNO CT ON CT.idTurno = T.idTurno AND CT.nivel = @nivel
    AND CT.id = CASE @nivel
      WHEN 0 THEN (SELECT G.id FROM CALENDARIO_GENERAL G WHERE G.Anyo = @anyo)
      WHEN 1 THEN (SELECT D.id FROM CALENDARIO_DEPT D WHERE D.Anyo = @anyo AND D.codDept = @nDeptId)
      ELSE (SELECT U.id FROM CALENDARIO_USUARIOS U WHERE U.Anyo = @anyo AND U.codUsu = @nUserId) END
  ORDER BY T.idTurno
END
GO
