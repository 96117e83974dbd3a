-- Schema of the program's database (SQL Server). Columns come from the program's SQL and the designers' BDCampo values.
CREATE TABLE TB_USER_DEPT (
  nDepartmentIdn INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
  sName NVARCHAR(100) NOT NULL,
  sDepartment NVARCHAR(100) NULL,
  nDepth INT NOT NULL DEFAULT (0),
  nParentIdn INT NOT NULL DEFAULT (0),
  idUserRespDept INT NULL
)
GO
-- nDepartmentIdn -1 = no department (the employee editor's first combo entry).
CREATE TABLE TB_USER (
  nUserIdn INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
  sUserName NVARCHAR(100) NOT NULL,
  nDepartmentIdn INT NOT NULL DEFAULT (-1),
  sUserID NVARCHAR(50) NULL,
  sEmail NVARCHAR(100) NOT NULL DEFAULT (N''),
  sTelNumber NVARCHAR(50) NULL,
  nStartDate DATETIME NULL,
  nEndDate DATETIME NULL,
  dni NVARCHAR(20) NULL,
  nuss NVARCHAR(20) NULL,
  observaciones NVARCHAR(MAX) NULL
)
GO
CREATE TABLE TB_OPERATOR_PRIVILEGE (
  nPrivilegeIdn INT NOT NULL PRIMARY KEY,
  sName NVARCHAR(50) NOT NULL,
  sDescription NVARCHAR(50) NOT NULL
)
GO
-- nUserIdn 0 = an account with no employee record (admin accounts).
CREATE TABLE TB_OPERATOR (
  sUserID NVARCHAR(50) NOT NULL PRIMARY KEY,
  sPassword NVARCHAR(50) NOT NULL DEFAULT (N''),
  nUserIdn INT NOT NULL DEFAULT (0),
  nPrivilegeIdn INT NOT NULL,
  especial NVARCHAR(10) NULL
)
GO
CREATE TABLE TB_USER_LANG (
  usuario NVARCHAR(50) NOT NULL PRIMARY KEY,
  codLang NVARCHAR(3) NOT NULL
)
GO
CREATE TABLE LANG (
  COD NVARCHAR(50) NOT NULL PRIMARY KEY,
  ES NVARCHAR(MAX) NOT NULL,
  EN NVARCHAR(MAX) NOT NULL,
  CAT NVARCHAR(MAX) NOT NULL
)
GO
-- Times and hours are 'H:M' text; color is 'R|G|B'; especial not NULL marks a built-in shift.
CREATE TABLE TURNOS (
  idTurno INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
  codigo NVARCHAR(10) NOT NULL,
  nombre NVARCHAR(100) NOT NULL,
  color NVARCHAR(20) NOT NULL,
  nTramos INT NOT NULL DEFAULT (0),
  horas NVARCHAR(5) NOT NULL DEFAULT (N'0:0'),
  tramo1HoraE NVARCHAR(5) NULL,
  tramo1HorquillaE NVARCHAR(5) NULL,
  tramo1HoraS NVARCHAR(5) NULL,
  tramo1HorquillaS NVARCHAR(5) NULL,
  tramo2HoraE NVARCHAR(5) NULL,
  tramo2HorquillaE NVARCHAR(5) NULL,
  tramo2HoraS NVARCHAR(5) NULL,
  tramo2HorquillaS NVARCHAR(5) NULL,
  tramo3HoraE NVARCHAR(5) NULL,
  tramo3HorquillaE NVARCHAR(5) NULL,
  tramo3HoraS NVARCHAR(5) NULL,
  tramo3HorquillaS NVARCHAR(5) NULL,
  tramo4HoraE NVARCHAR(5) NULL,
  tramo4HorquillaE NVARCHAR(5) NULL,
  tramo4HoraS NVARCHAR(5) NULL,
  tramo4HorquillaS NVARCHAR(5) NULL,
  rangoExtraDesde NVARCHAR(5) NOT NULL DEFAULT (N'0'),
  rangoExtraHasta NVARCHAR(5) NOT NULL DEFAULT (N'0'),
  EsVacaciones BIT NOT NULL DEFAULT (0),
  Comentarios NVARCHAR(MAX) NULL,
  especial NVARCHAR(5) NULL,
  ordre INT NULL
)
GO
-- CadLab: 12 months x 42 slots x 3-digit idTurno ('000' outside the month); holiday counts in half days.
-- Columns in the order Calendarios.vb and frmGraficoTurnos read them; id last so that SELECT * keeps that order.
CREATE TABLE CALENDARIO_GENERAL (
  Anyo INT NOT NULL,
  CadLab NVARCHAR(MAX) NULL,
  nDiasVac INT NOT NULL DEFAULT (0),
  nDiasVacDisfrutadas FLOAT NOT NULL DEFAULT (0),
  nDiasVacPendientes FLOAT NOT NULL DEFAULT (0),
  nHorasConv INT NOT NULL DEFAULT (0),
  nHorasConvAsignadas FLOAT NOT NULL DEFAULT (0),
  Comentario NVARCHAR(MAX) NULL,
  id INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE CALENDARIO_DEPT (
  codDept INT NOT NULL,
  Anyo INT NOT NULL,
  CadLab NVARCHAR(MAX) NULL,
  nDiasVac INT NOT NULL DEFAULT (0),
  nDiasVacDisfrutadas FLOAT NOT NULL DEFAULT (0),
  nDiasVacPendientes FLOAT NOT NULL DEFAULT (0),
  nHorasConv INT NOT NULL DEFAULT (0),
  nHorasConvAsignadas FLOAT NOT NULL DEFAULT (0),
  Comentario NVARCHAR(MAX) NULL,
  id INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
CREATE TABLE CALENDARIO_USUARIOS (
  codUsu INT NOT NULL,
  Anyo INT NOT NULL,
  CadLab NVARCHAR(MAX) NULL,
  nDiasVac INT NOT NULL DEFAULT (0),
  nDiasVacDisfrutadas FLOAT NOT NULL DEFAULT (0),
  nDiasVacPendientes FLOAT NOT NULL DEFAULT (0),
  nHorasConv INT NOT NULL DEFAULT (0),
  nHorasConvAsignadas FLOAT NOT NULL DEFAULT (0),
  Comentario NVARCHAR(MAX) NULL,
  id INT IDENTITY(1,1) NOT NULL PRIMARY KEY
)
GO
-- Days per shift of one calendar: nivel 0 general, 1 department, 2 user; id is that calendar table's id.
CREATE TABLE CALENDARIO_TURNO (
  idTurno INT NOT NULL,
  nivel INT NOT NULL,
  id INT NOT NULL,
  nDiasAsignados INT NOT NULL DEFAULT (0),
  CONSTRAINT PK_CALENDARIO_TURNO PRIMARY KEY (idTurno, nivel, id)
)
GO
CREATE TABLE TB_IMPORT (
  nImportIdn INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
  sTable NVARCHAR(50) NOT NULL,
  sImportName NVARCHAR(100) NOT NULL,
  sCsvPath NVARCHAR(500) NOT NULL DEFAULT (N''),
  sSplitter NVARCHAR(5) NOT NULL DEFAULT (N';'),
  bFirstLine BIT NOT NULL DEFAULT (0),
  sRelation NVARCHAR(MAX) NOT NULL DEFAULT (N'')
)
GO
CREATE TABLE AYUDA (
  codigo NVARCHAR(20) NOT NULL,
  lang NVARCHAR(50) NOT NULL,
  keywords_ES NVARCHAR(MAX) NULL,
  keywords_EN NVARCHAR(MAX) NULL,
  keywords_CAT NVARCHAR(MAX) NULL,
  marcador NVARCHAR(100) NULL
)
GO
CREATE TABLE VERSION (
  Id INT IDENTITY(1,1) NOT NULL PRIMARY KEY,
  Version NVARCHAR(20) NOT NULL
)
GO
CREATE TABLE ConfigMAIL (
  id INT NOT NULL PRIMARY KEY,
  servidor NVARCHAR(100) NOT NULL DEFAULT (N''),
  usuario NVARCHAR(100) NOT NULL DEFAULT (N''),
  email NVARCHAR(100) NOT NULL DEFAULT (N''),
  password NVARCHAR(100) NOT NULL DEFAULT (N''),
  password2 NVARCHAR(100) NOT NULL DEFAULT (N'')
)
GO
CREATE TABLE MailPlantillaCalendario (
  id INT NOT NULL PRIMARY KEY,
  asunto NVARCHAR(200) NOT NULL DEFAULT (N''),
  cuerpo NVARCHAR(MAX) NOT NULL DEFAULT (N''),
  pie NVARCHAR(MAX) NOT NULL DEFAULT (N'')
)
GO
