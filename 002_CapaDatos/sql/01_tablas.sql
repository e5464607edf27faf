-- Tables of the AlertaTemprana database, for MariaDB (run with lower_case_table_names=1).
-- Every column that a reader copies into a typed property is NOT NULL with a default.
-- Most configuration rows are keyed by (Id_Pais, Id_Plantilla).
SET NAMES utf8mb4;

-- ---------------------------------------------------------------- type and reference tables
CREATE TABLE IF NOT EXISTS Pais (
  Id_Pais INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT '',
  Puntodecimal VARCHAR(1) NOT NULL DEFAULT '.'
);
CREATE TABLE IF NOT EXISTS Tipo_Institucion (
  Id_Tipo_Institucion INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Usuario (
  Id_Tipo_Usuario INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Cuenta (
  Id_TipoCuenta INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Evaluacion (
  Id_Tipo_Evaluacion INT NOT NULL PRIMARY KEY,
  `Descripción` VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Plantilla (
  Id_Tipo_Plantilla INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Cuadratura (
  Id_Tipo_Cuadratura INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Bitacora (
  Id_Tipo_Bitacora INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Mensaje (
  Id_Tipo_Mensaje INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Marcador (
  Id_Tipo_Marcador INT NOT NULL PRIMARY KEY,
  Descripcion VARCHAR(100) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Tipo_Cooperativa (
  Id_Tipo_Cooperativa INT NOT NULL AUTO_INCREMENT,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Id_Pais INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Tipo_Cooperativa),
  KEY (Id_Pais)
);
CREATE TABLE IF NOT EXISTS Idioma (
  Id_Idioma INT NOT NULL,
  Codigo INT NOT NULL,
  Texto VARCHAR(1000) NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Idioma, Codigo)
);
CREATE TABLE IF NOT EXISTS Version (
  Id_Version INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Descripcion VARCHAR(50) NOT NULL DEFAULT '',
  Url VARCHAR(500) NOT NULL DEFAULT ''
);
CREATE TABLE IF NOT EXISTS Detalle_Funciones_Ocultas (
  Id_Funciones_Ocultas INT NOT NULL,
  Id_Pais INT NOT NULL,
  PRIMARY KEY (Id_Funciones_Ocultas, Id_Pais)
);
CREATE TABLE IF NOT EXISTS Ayuda (
  Id_Pais INT NOT NULL,
  Id_Ayuda INT NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Url VARCHAR(500) NOT NULL DEFAULT '',
  Estado INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Ayuda)
);

-- ---------------------------------------------------------------- institutions, users, templates
-- Id_Tipo_Institucion 1 federation, 2 cooperative (Id_Federacion, Id_Tipo_Cooperativa),
-- 3 branch (Id_Federacion, Id_Cooperativa). 0 stands for "none" in the parent ids.
CREATE TABLE IF NOT EXISTS Institucion (
  Id_Institucion INT NOT NULL AUTO_INCREMENT,
  Id_Pais INT NOT NULL DEFAULT 0,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Id_Tipo_Institucion INT NOT NULL DEFAULT 0,
  Id_Federacion INT NOT NULL DEFAULT 0,
  Id_Cooperativa INT NOT NULL DEFAULT 0,
  Id_Tipo_Cooperativa INT NOT NULL DEFAULT 0,
  Permitir_Bloqueo INT NOT NULL DEFAULT 0,
  Acronimo VARCHAR(50) NOT NULL DEFAULT '',
  Codigo_Auxiliar VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Pais, Id_Institucion),
  KEY (Id_Institucion)
);
CREATE TABLE IF NOT EXISTS Plantilla (
  Id_Plantilla INT NOT NULL AUTO_INCREMENT,
  Id_Pais INT NOT NULL DEFAULT 0,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Fecha_Creacion DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Fecha_Modificacion DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Creado_Usuario INT NOT NULL DEFAULT 0,
  Modificado_Usuario INT NOT NULL DEFAULT 0,
  Plantilla_Vigente INT NOT NULL DEFAULT 0,
  Id_Tipo_Cuadratura INT NOT NULL DEFAULT 1,
  PRIMARY KEY (Id_Pais, Id_Plantilla),
  KEY (Id_Plantilla)
);
-- Id_Plantilla_Multiple: list of further templates the user may use, e.g. "2,5,".
CREATE TABLE IF NOT EXISTS Usuario (
  Id_Usuario INT NOT NULL AUTO_INCREMENT,
  Id_Pais INT NOT NULL DEFAULT 0,
  Login VARCHAR(50) NOT NULL DEFAULT '',
  Passwd VARCHAR(100) NOT NULL DEFAULT '',
  Id_Tipo_Usuario INT NOT NULL DEFAULT 2,
  Id_Institucion INT NOT NULL DEFAULT 0,
  Nombre VARCHAR(255) NOT NULL DEFAULT '',
  Telefono VARCHAR(50) NOT NULL DEFAULT '',
  Email VARCHAR(255) NOT NULL DEFAULT '',
  Id_Tipo_Plantilla INT NOT NULL DEFAULT 1,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Id_Plantilla_Multiple VARCHAR(500) NOT NULL DEFAULT '',
  Estado INT NOT NULL DEFAULT 1,
  VistoBueno INT NOT NULL DEFAULT 0,
  Restriccion INT NOT NULL DEFAULT 0,
  CambioPassword INT NOT NULL DEFAULT 0,
  Bloqueo INT NOT NULL DEFAULT 0,
  Desbloquear INT NOT NULL DEFAULT 0,
  QuitarVistoBueno INT NOT NULL DEFAULT 0,
  EliminarEvaluacion INT NOT NULL DEFAULT 0,
  ModificarEvaluacion INT NOT NULL DEFAULT 0,
  CrearEvaluacion INT NOT NULL DEFAULT 0,
  Consolidacion INT NOT NULL DEFAULT 0,
  Marcador INT NOT NULL DEFAULT 0,
  IngresoMetasEstadosFinancieros INT NOT NULL DEFAULT 0,
  IngresoMetasIndicadores INT NOT NULL DEFAULT 0,
  VisualizarAdministracion INT NOT NULL DEFAULT 0,
  ExpectativasFinancieras INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Usuario),
  KEY (Id_Usuario),
  UNIQUE KEY (Login)
);
-- Institutions a restricted user (Usuario.Restriccion = 1) may see.
CREATE TABLE IF NOT EXISTS Restriccion_Usuario (
  Id_Pais INT NOT NULL,
  Id_Usuario INT NOT NULL,
  Id_Institucion INT NOT NULL,
  PRIMARY KEY (Id_Pais, Id_Usuario, Id_Institucion)
);
CREATE TABLE IF NOT EXISTS Sesion_Usuario (
  Id_Pais INT NOT NULL,
  Id_Usuario INT NOT NULL,
  NombreComputador VARCHAR(255) NOT NULL DEFAULT '',
  Mac VARCHAR(100) NOT NULL DEFAULT '',
  Fecha DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  PRIMARY KEY (Id_Pais, Id_Usuario)
);
CREATE TABLE IF NOT EXISTS Bitacora (
  Id_Bitacora INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Fecha DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Id_Tipo_Bitacora INT NOT NULL DEFAULT 0,
  Descripcion VARCHAR(1000) NOT NULL DEFAULT '',
  Id_Pais INT NOT NULL DEFAULT 0,
  KEY (Id_Pais, Fecha)
);
-- Id_Tipo_Mensaje 1: addressed to users; otherwise to institutions (Detalle_Mensaje).
CREATE TABLE IF NOT EXISTS Mensaje (
  Id_Mensaje INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Texto TEXT NOT NULL DEFAULT '',
  Id_Tipo_Mensaje INT NOT NULL DEFAULT 1,
  Estado INT NOT NULL DEFAULT 1,
  Id_Pais INT NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS Detalle_Mensaje (
  Id_Mensaje INT NOT NULL,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Institucion INT NOT NULL DEFAULT 0,
  Id_Pais INT NOT NULL DEFAULT 0,
  KEY (Id_Mensaje)
);

-- ---------------------------------------------------------------- template contents
-- Tipo 1..6 = Tipo_Cuenta (prefix A, P, G, I, C, O of Id_Cuenta).
CREATE TABLE IF NOT EXISTS Cuenta (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Cuenta VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Tipo INT NOT NULL DEFAULT 1,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Cuenta)
);
CREATE TABLE IF NOT EXISTS Variable (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Variable VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Id_Tipo_Variable INT NOT NULL DEFAULT 0,
  Id_Tipo_Cooperativa INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Variable)
);
CREATE TABLE IF NOT EXISTS VarTemp (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarTemp VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Formula TEXT NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarTemp)
);
CREATE TABLE IF NOT EXISTS Variable_Global (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Variable_Global VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Variable_Global)
);
CREATE TABLE IF NOT EXISTS Detalle_Variable_Global (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Variable_Global VARCHAR(50) NOT NULL,
  Fecha_Contable DATETIME NOT NULL,
  Valor DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Variable_Global, Fecha_Contable)
);
CREATE TABLE IF NOT EXISTS VarPeriodo_Anterior (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarPeriodo_Anterior VARCHAR(50) NOT NULL,
  Id_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Periodo INT NOT NULL DEFAULT 0,
  Mes INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarPeriodo_Anterior)
);
CREATE TABLE IF NOT EXISTS VarAcumulado_Cuenta (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarAcumulado_Cuenta VARCHAR(50) NOT NULL,
  Id_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Periodo INT NOT NULL DEFAULT 0,
  Incluir_Evaluacion INT NOT NULL DEFAULT 0,
  Mes INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarAcumulado_Cuenta)
);
CREATE TABLE IF NOT EXISTS VarAcumulado_Variable (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarAcumulado_Variable VARCHAR(50) NOT NULL,
  Id_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Periodo INT NOT NULL DEFAULT 0,
  Incluir_Evaluacion INT NOT NULL DEFAULT 0,
  Mes INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarAcumulado_Variable)
);
CREATE TABLE IF NOT EXISTS VarAcumulado_VarTemp (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarAcumulado_VarTemp VARCHAR(50) NOT NULL,
  Id_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Periodo INT NOT NULL DEFAULT 0,
  Incluir_Evaluacion INT NOT NULL DEFAULT 0,
  Mes INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarAcumulado_VarTemp)
);
CREATE TABLE IF NOT EXISTS VarPromedio_Cuenta (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarPromedio_Cuenta VARCHAR(50) NOT NULL,
  Id_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Periodo INT NOT NULL DEFAULT 0,
  Incluir_Evaluacion INT NOT NULL DEFAULT 0,
  Mes INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarPromedio_Cuenta)
);
CREATE TABLE IF NOT EXISTS VarPromedio_Variable (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarPromedio_Variable VARCHAR(50) NOT NULL,
  Id_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Periodo INT NOT NULL DEFAULT 0,
  Incluir_Evaluacion INT NOT NULL DEFAULT 0,
  Mes INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarPromedio_Variable)
);
CREATE TABLE IF NOT EXISTS VarPromedio_VarTemp (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_VarPromedio_VarTemp VARCHAR(50) NOT NULL,
  Id_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Periodo INT NOT NULL DEFAULT 0,
  Incluir_Evaluacion INT NOT NULL DEFAULT 0,
  Mes INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_VarPromedio_VarTemp)
);
CREATE TABLE IF NOT EXISTS Respuesta (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Respuesta INT NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Respuesta)
);
-- Indicators of a template. Tipo 0: base indicator computed from Formula (TipoRango 1: a
-- question answered with Respuesta ids); a derived indicator weights its children
-- (Ponderacion_Indicador). Nivel1..Nivel4 place it in the tree, Nivel is its depth.
-- Up to six ranges R0..R5; a base range has four comparisons (operator, value or variable,
-- answer) joined by three logical operators, a derived range two comparisons.
-- Must not hold Codigo, Codigo_Ind, Ponderacion*, TextoSemaforo or EstadoSemaforo (unqualified
-- in given joins).
CREATE TABLE IF NOT EXISTS Indicador (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Indicador VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Comentario VARCHAR(2000) NOT NULL DEFAULT '',
  Formula TEXT NOT NULL DEFAULT '',
  Pregunta VARCHAR(1000) NOT NULL DEFAULT '',
  EstadoDef INT NOT NULL DEFAULT 0,
  Tipo INT NOT NULL DEFAULT 0,
  Subtipo INT NOT NULL DEFAULT 0,
  TipoRango INT NOT NULL DEFAULT 0,
  Nivel INT NOT NULL DEFAULT 1,
  Nivel1 INT NOT NULL DEFAULT 0,
  Nivel2 INT NOT NULL DEFAULT 0,
  Nivel3 INT NOT NULL DEFAULT 0,
  Nivel4 INT NOT NULL DEFAULT 0,
  Id_Indicador_Precedente VARCHAR(50) NOT NULL DEFAULT '',
  Rango1 DOUBLE NOT NULL DEFAULT 0,
  Rango2 DOUBLE NOT NULL DEFAULT 0,
  R0_Usar INT NOT NULL DEFAULT 0,
  R0_Opcomparacion1 INT NOT NULL DEFAULT 0, R0_Valor1 VARCHAR(100) NOT NULL DEFAULT '0', R0_Variable1 VARCHAR(50) NOT NULL DEFAULT '', R0_Respuesta1 INT NOT NULL DEFAULT 0, R0_Oplogico1 INT NOT NULL DEFAULT 0,
  R0_Opcomparacion2 INT NOT NULL DEFAULT 0, R0_Valor2 VARCHAR(100) NOT NULL DEFAULT '0', R0_Variable2 VARCHAR(50) NOT NULL DEFAULT '', R0_Respuesta2 INT NOT NULL DEFAULT 0, R0_Oplogico2 INT NOT NULL DEFAULT 0,
  R0_Opcomparacion3 INT NOT NULL DEFAULT 0, R0_Valor3 VARCHAR(100) NOT NULL DEFAULT '0', R0_Variable3 VARCHAR(50) NOT NULL DEFAULT '', R0_Respuesta3 INT NOT NULL DEFAULT 0, R0_Oplogico3 INT NOT NULL DEFAULT 0,
  R0_Opcomparacion4 INT NOT NULL DEFAULT 0, R0_Valor4 VARCHAR(100) NOT NULL DEFAULT '0', R0_Variable4 VARCHAR(50) NOT NULL DEFAULT '', R0_Respuesta4 INT NOT NULL DEFAULT 0,
  R1_Usar INT NOT NULL DEFAULT 0,
  R1_Opcomparacion1 INT NOT NULL DEFAULT 0, R1_Valor1 VARCHAR(100) NOT NULL DEFAULT '0', R1_Variable1 VARCHAR(50) NOT NULL DEFAULT '', R1_Respuesta1 INT NOT NULL DEFAULT 0, R1_Oplogico1 INT NOT NULL DEFAULT 0,
  R1_Opcomparacion2 INT NOT NULL DEFAULT 0, R1_Valor2 VARCHAR(100) NOT NULL DEFAULT '0', R1_Variable2 VARCHAR(50) NOT NULL DEFAULT '', R1_Respuesta2 INT NOT NULL DEFAULT 0, R1_Oplogico2 INT NOT NULL DEFAULT 0,
  R1_Opcomparacion3 INT NOT NULL DEFAULT 0, R1_Valor3 VARCHAR(100) NOT NULL DEFAULT '0', R1_Variable3 VARCHAR(50) NOT NULL DEFAULT '', R1_Respuesta3 INT NOT NULL DEFAULT 0, R1_Oplogico3 INT NOT NULL DEFAULT 0,
  R1_Opcomparacion4 INT NOT NULL DEFAULT 0, R1_Valor4 VARCHAR(100) NOT NULL DEFAULT '0', R1_Variable4 VARCHAR(50) NOT NULL DEFAULT '', R1_Respuesta4 INT NOT NULL DEFAULT 0,
  R2_Usar INT NOT NULL DEFAULT 0,
  R2_Opcomparacion1 INT NOT NULL DEFAULT 0, R2_Valor1 VARCHAR(100) NOT NULL DEFAULT '0', R2_Variable1 VARCHAR(50) NOT NULL DEFAULT '', R2_Respuesta1 INT NOT NULL DEFAULT 0, R2_Oplogico1 INT NOT NULL DEFAULT 0,
  R2_Opcomparacion2 INT NOT NULL DEFAULT 0, R2_Valor2 VARCHAR(100) NOT NULL DEFAULT '0', R2_Variable2 VARCHAR(50) NOT NULL DEFAULT '', R2_Respuesta2 INT NOT NULL DEFAULT 0, R2_Oplogico2 INT NOT NULL DEFAULT 0,
  R2_Opcomparacion3 INT NOT NULL DEFAULT 0, R2_Valor3 VARCHAR(100) NOT NULL DEFAULT '0', R2_Variable3 VARCHAR(50) NOT NULL DEFAULT '', R2_Respuesta3 INT NOT NULL DEFAULT 0, R2_Oplogico3 INT NOT NULL DEFAULT 0,
  R2_Opcomparacion4 INT NOT NULL DEFAULT 0, R2_Valor4 VARCHAR(100) NOT NULL DEFAULT '0', R2_Variable4 VARCHAR(50) NOT NULL DEFAULT '', R2_Respuesta4 INT NOT NULL DEFAULT 0,
  R3_Usar INT NOT NULL DEFAULT 0,
  R3_Opcomparacion1 INT NOT NULL DEFAULT 0, R3_Valor1 VARCHAR(100) NOT NULL DEFAULT '0', R3_Variable1 VARCHAR(50) NOT NULL DEFAULT '', R3_Respuesta1 INT NOT NULL DEFAULT 0, R3_Oplogico1 INT NOT NULL DEFAULT 0,
  R3_Opcomparacion2 INT NOT NULL DEFAULT 0, R3_Valor2 VARCHAR(100) NOT NULL DEFAULT '0', R3_Variable2 VARCHAR(50) NOT NULL DEFAULT '', R3_Respuesta2 INT NOT NULL DEFAULT 0, R3_Oplogico2 INT NOT NULL DEFAULT 0,
  R3_Opcomparacion3 INT NOT NULL DEFAULT 0, R3_Valor3 VARCHAR(100) NOT NULL DEFAULT '0', R3_Variable3 VARCHAR(50) NOT NULL DEFAULT '', R3_Respuesta3 INT NOT NULL DEFAULT 0, R3_Oplogico3 INT NOT NULL DEFAULT 0,
  R3_Opcomparacion4 INT NOT NULL DEFAULT 0, R3_Valor4 VARCHAR(100) NOT NULL DEFAULT '0', R3_Variable4 VARCHAR(50) NOT NULL DEFAULT '', R3_Respuesta4 INT NOT NULL DEFAULT 0,
  R4_Usar INT NOT NULL DEFAULT 0,
  R4_Opcomparacion1 INT NOT NULL DEFAULT 0, R4_Valor1 VARCHAR(100) NOT NULL DEFAULT '0', R4_Variable1 VARCHAR(50) NOT NULL DEFAULT '', R4_Respuesta1 INT NOT NULL DEFAULT 0, R4_Oplogico1 INT NOT NULL DEFAULT 0,
  R4_Opcomparacion2 INT NOT NULL DEFAULT 0, R4_Valor2 VARCHAR(100) NOT NULL DEFAULT '0', R4_Variable2 VARCHAR(50) NOT NULL DEFAULT '', R4_Respuesta2 INT NOT NULL DEFAULT 0, R4_Oplogico2 INT NOT NULL DEFAULT 0,
  R4_Opcomparacion3 INT NOT NULL DEFAULT 0, R4_Valor3 VARCHAR(100) NOT NULL DEFAULT '0', R4_Variable3 VARCHAR(50) NOT NULL DEFAULT '', R4_Respuesta3 INT NOT NULL DEFAULT 0, R4_Oplogico3 INT NOT NULL DEFAULT 0,
  R4_Opcomparacion4 INT NOT NULL DEFAULT 0, R4_Valor4 VARCHAR(100) NOT NULL DEFAULT '0', R4_Variable4 VARCHAR(50) NOT NULL DEFAULT '', R4_Respuesta4 INT NOT NULL DEFAULT 0,
  R5_Usar INT NOT NULL DEFAULT 0,
  R5_Opcomparacion1 INT NOT NULL DEFAULT 0, R5_Valor1 VARCHAR(100) NOT NULL DEFAULT '0', R5_Variable1 VARCHAR(50) NOT NULL DEFAULT '', R5_Respuesta1 INT NOT NULL DEFAULT 0, R5_Oplogico1 INT NOT NULL DEFAULT 0,
  R5_Opcomparacion2 INT NOT NULL DEFAULT 0, R5_Valor2 VARCHAR(100) NOT NULL DEFAULT '0', R5_Variable2 VARCHAR(50) NOT NULL DEFAULT '', R5_Respuesta2 INT NOT NULL DEFAULT 0, R5_Oplogico2 INT NOT NULL DEFAULT 0,
  R5_Opcomparacion3 INT NOT NULL DEFAULT 0, R5_Valor3 VARCHAR(100) NOT NULL DEFAULT '0', R5_Variable3 VARCHAR(50) NOT NULL DEFAULT '', R5_Respuesta3 INT NOT NULL DEFAULT 0, R5_Oplogico3 INT NOT NULL DEFAULT 0,
  R5_Opcomparacion4 INT NOT NULL DEFAULT 0, R5_Valor4 VARCHAR(100) NOT NULL DEFAULT '0', R5_Variable4 VARCHAR(50) NOT NULL DEFAULT '', R5_Respuesta4 INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Indicador)
);
-- Weight of each child indicator (Codigo_Ind) in a derived indicator (Codigo) per range 0..5;
-- -1 marks a locked cell. Must not hold Descripcion.
CREATE TABLE IF NOT EXISTS Ponderacion_Indicador (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Codigo VARCHAR(50) NOT NULL,
  Codigo_Ind VARCHAR(50) NOT NULL,
  Ponderacion0 INT NOT NULL DEFAULT 0,
  Ponderacion1 INT NOT NULL DEFAULT 0,
  Ponderacion2 INT NOT NULL DEFAULT 0,
  Ponderacion3 INT NOT NULL DEFAULT 0,
  Ponderacion4 INT NOT NULL DEFAULT 0,
  Ponderacion5 INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Codigo, Codigo_Ind)
);
-- Must not hold Descripcion (unqualified in Informe_CalificacionCD's join).
CREATE TABLE IF NOT EXISTS Ponderacion_Calificacion (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Indicador VARCHAR(50) NOT NULL,
  Formula VARCHAR(2000) NOT NULL DEFAULT '',
  Porcentaje DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Indicador)
);
-- Indicators of the fund module (AdmIndicadores_Fondo): five ranges R0..R4 with a description.
CREATE TABLE IF NOT EXISTS Indicador_Fondo (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Indicador VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Nivel INT NOT NULL DEFAULT 1,
  Nivel1 INT NOT NULL DEFAULT 0,
  Nivel2 INT NOT NULL DEFAULT 0,
  Nivel3 INT NOT NULL DEFAULT 0,
  Nivel4 INT NOT NULL DEFAULT 0,
  Tipo INT NOT NULL DEFAULT 0,
  TipoRango INT NOT NULL DEFAULT 0,
  Orden INT NOT NULL DEFAULT 0,
  R0_Usar INT NOT NULL DEFAULT 0, R0_Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  R0_Opcomparacion1 INT NOT NULL DEFAULT 0, R0_Valor1 DOUBLE NOT NULL DEFAULT 0, R0_Oplogico1 INT NOT NULL DEFAULT 0,
  R0_Opcomparacion2 INT NOT NULL DEFAULT 0, R0_Valor2 DOUBLE NOT NULL DEFAULT 0, R0_Oplogico2 INT NOT NULL DEFAULT 0,
  R0_Opcomparacion3 INT NOT NULL DEFAULT 0, R0_Valor3 DOUBLE NOT NULL DEFAULT 0, R0_Oplogico3 INT NOT NULL DEFAULT 0,
  R0_Opcomparacion4 INT NOT NULL DEFAULT 0, R0_Valor4 DOUBLE NOT NULL DEFAULT 0,
  R1_Usar INT NOT NULL DEFAULT 0, R1_Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  R1_Opcomparacion1 INT NOT NULL DEFAULT 0, R1_Valor1 DOUBLE NOT NULL DEFAULT 0, R1_Oplogico1 INT NOT NULL DEFAULT 0,
  R1_Opcomparacion2 INT NOT NULL DEFAULT 0, R1_Valor2 DOUBLE NOT NULL DEFAULT 0, R1_Oplogico2 INT NOT NULL DEFAULT 0,
  R1_Opcomparacion3 INT NOT NULL DEFAULT 0, R1_Valor3 DOUBLE NOT NULL DEFAULT 0, R1_Oplogico3 INT NOT NULL DEFAULT 0,
  R1_Opcomparacion4 INT NOT NULL DEFAULT 0, R1_Valor4 DOUBLE NOT NULL DEFAULT 0,
  R2_Usar INT NOT NULL DEFAULT 0, R2_Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  R2_Opcomparacion1 INT NOT NULL DEFAULT 0, R2_Valor1 DOUBLE NOT NULL DEFAULT 0, R2_Oplogico1 INT NOT NULL DEFAULT 0,
  R2_Opcomparacion2 INT NOT NULL DEFAULT 0, R2_Valor2 DOUBLE NOT NULL DEFAULT 0, R2_Oplogico2 INT NOT NULL DEFAULT 0,
  R2_Opcomparacion3 INT NOT NULL DEFAULT 0, R2_Valor3 DOUBLE NOT NULL DEFAULT 0, R2_Oplogico3 INT NOT NULL DEFAULT 0,
  R2_Opcomparacion4 INT NOT NULL DEFAULT 0, R2_Valor4 DOUBLE NOT NULL DEFAULT 0,
  R3_Usar INT NOT NULL DEFAULT 0, R3_Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  R3_Opcomparacion1 INT NOT NULL DEFAULT 0, R3_Valor1 DOUBLE NOT NULL DEFAULT 0, R3_Oplogico1 INT NOT NULL DEFAULT 0,
  R3_Opcomparacion2 INT NOT NULL DEFAULT 0, R3_Valor2 DOUBLE NOT NULL DEFAULT 0, R3_Oplogico2 INT NOT NULL DEFAULT 0,
  R3_Opcomparacion3 INT NOT NULL DEFAULT 0, R3_Valor3 DOUBLE NOT NULL DEFAULT 0, R3_Oplogico3 INT NOT NULL DEFAULT 0,
  R3_Opcomparacion4 INT NOT NULL DEFAULT 0, R3_Valor4 DOUBLE NOT NULL DEFAULT 0,
  R4_Usar INT NOT NULL DEFAULT 0, R4_Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  R4_Opcomparacion1 INT NOT NULL DEFAULT 0, R4_Valor1 DOUBLE NOT NULL DEFAULT 0, R4_Oplogico1 INT NOT NULL DEFAULT 0,
  R4_Opcomparacion2 INT NOT NULL DEFAULT 0, R4_Valor2 DOUBLE NOT NULL DEFAULT 0, R4_Oplogico2 INT NOT NULL DEFAULT 0,
  R4_Opcomparacion3 INT NOT NULL DEFAULT 0, R4_Valor3 DOUBLE NOT NULL DEFAULT 0, R4_Oplogico3 INT NOT NULL DEFAULT 0,
  R4_Opcomparacion4 INT NOT NULL DEFAULT 0, R4_Valor4 DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Indicador)
);
-- Id_Parametro 1 = "Resultado del Ejercicio"; several rows (account codes) per id.
CREATE TABLE IF NOT EXISTS Parametro (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Parametro INT NOT NULL,
  Valor VARCHAR(50) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Parametro, Valor)
);
CREATE TABLE IF NOT EXISTS Volatilidad (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Desviacion DOUBLE NOT NULL DEFAULT 0,
  Periodos INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla)
);
CREATE TABLE IF NOT EXISTS Zscore (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Formula VARCHAR(2000) NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Pais, Id_Plantilla)
);
-- Id_Tipo_Esquema 1..5: the tabs of the financial-statement scheme.
CREATE TABLE IF NOT EXISTS Esquema (
  Id_Esquema INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Id_Tipo_Esquema INT NOT NULL DEFAULT 0,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Id_Codigo VARCHAR(50) NOT NULL DEFAULT '',
  Suma INT NOT NULL DEFAULT 0,
  Orden INT NOT NULL DEFAULT 0,
  KEY (Id_Pais, Id_Plantilla, Id_Tipo_Esquema, Orden)
);
CREATE TABLE IF NOT EXISTS Esquema_MetasIndicador (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Indicador VARCHAR(50) NOT NULL,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Indicador)
);
CREATE TABLE IF NOT EXISTS Cubo (
  Id_Cubo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Cabecera VARCHAR(2000) NOT NULL DEFAULT '',
  Separador VARCHAR(10) NOT NULL DEFAULT '',
  KEY (Id_Pais, Id_Plantilla)
);
-- Lines of a cube file, in Id_Detalle_Cubo order.
CREATE TABLE IF NOT EXISTS Detalle_Cubo (
  Id_Detalle_Cubo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Cubo INT NOT NULL DEFAULT 0,
  Id_Codigo_Origen VARCHAR(50) NOT NULL DEFAULT '',
  Acronimo VARCHAR(100) NOT NULL DEFAULT '',
  KEY (Id_Cubo)
);
CREATE TABLE IF NOT EXISTS Informe_Dinamico (
  Id_Informe_Dinamico INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Estado INT NOT NULL DEFAULT 1,
  KEY (Id_Pais, Id_Plantilla)
);
CREATE TABLE IF NOT EXISTS Detalle_Informe_Dinamico (
  Id_Detalle_Informe_Dinamico INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Informe_Dinamico INT NOT NULL DEFAULT 0,
  Texto VARCHAR(1000) NOT NULL DEFAULT '',
  Grupo INT NOT NULL DEFAULT 0,
  Codigo VARCHAR(50) NOT NULL DEFAULT '',
  Orden INT NOT NULL DEFAULT 0,
  KEY (Id_Informe_Dinamico, Orden)
);
-- Word bookmarks of a user: Msg1..Msg3 picked by Id_Tipo_Marcador from the value of Id_Codigo.
CREATE TABLE IF NOT EXISTS Marcador (
  Id_Pais INT NOT NULL,
  Id_Plantilla INT NOT NULL,
  Id_Usuario INT NOT NULL,
  Id_Marcador VARCHAR(100) NOT NULL,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Msg1 VARCHAR(2000) NOT NULL DEFAULT '',
  Msg2 VARCHAR(2000) NOT NULL DEFAULT '',
  Msg3 VARCHAR(2000) NOT NULL DEFAULT '',
  Id_Codigo VARCHAR(50) NOT NULL DEFAULT '',
  Id_Tipo_Marcador INT NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Pais, Id_Plantilla, Id_Usuario, Id_Marcador)
);

-- ---------------------------------------------------------------- evaluations
-- Id_Tipo_Evaluacion 1 individual, 2 consolidated. Estado 0 open / 1 closed.
-- Must not hold TextoSemaforo or EstadoSemaforo.
CREATE TABLE IF NOT EXISTS Evaluacion (
  Id_Evaluacion BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Id_Institucion INT NOT NULL DEFAULT 0,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Fecha_Evaluacion DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Fecha_Contable DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Observacion VARCHAR(2000) NOT NULL DEFAULT '',
  Id_Tipo_Evaluacion INT NOT NULL DEFAULT 1,
  Estado INT NOT NULL DEFAULT 0,
  VistoBueno INT NOT NULL DEFAULT 0,
  KEY (Id_Pais, Id_Plantilla, Id_Institucion, Fecha_Contable)
);
CREATE TABLE IF NOT EXISTS Detalle_Evaluacion_Cuenta (
  Id_Evaluacion BIGINT NOT NULL,
  Id_Cuenta VARCHAR(50) NOT NULL,
  Valor DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Evaluacion, Id_Cuenta)
);
CREATE TABLE IF NOT EXISTS Detalle_Evaluacion_Variable (
  Id_Evaluacion BIGINT NOT NULL,
  Id_Variable VARCHAR(50) NOT NULL,
  Valor DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Evaluacion, Id_Variable)
);
CREATE TABLE IF NOT EXISTS Detalle_Evaluacion_VarTemp (
  Id_Evaluacion BIGINT NOT NULL,
  Id_VarTemp VARCHAR(50) NOT NULL,
  Valor DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Evaluacion, Id_VarTemp)
);
CREATE TABLE IF NOT EXISTS Detalle_Evaluacion_Variable_Extra (
  Id_Evaluacion BIGINT NOT NULL,
  Id_Variable_Extra VARCHAR(50) NOT NULL,
  Valor DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_Evaluacion, Id_Variable_Extra)
);
-- EstadoSemaforo: -1 error, 0-1 deficient, 2-3 alert, 4-5 good. ResultadoIndicador 'Ok'/'Error'.
CREATE TABLE IF NOT EXISTS Detalle_Evaluacion_Indicador (
  Id_Evaluacion BIGINT NOT NULL,
  Id_Indicador VARCHAR(50) NOT NULL,
  Valor DOUBLE NOT NULL DEFAULT 0,
  Respuesta INT NOT NULL DEFAULT 0,
  ResultadoIndicador VARCHAR(20) NOT NULL DEFAULT '',
  EstadoSemaforo INT NOT NULL DEFAULT 0,
  TextoSemaforo VARCHAR(255) NOT NULL DEFAULT '',
  Rojos INT NOT NULL DEFAULT 0,
  Amarillos INT NOT NULL DEFAULT 0,
  Verdes INT NOT NULL DEFAULT 0,
  Nota VARCHAR(50) NOT NULL DEFAULT '',
  PRIMARY KEY (Id_Evaluacion, Id_Indicador)
);
-- Staging rows of one user while UI/Evaluaciones.vb evaluates the formulas.
CREATE TABLE IF NOT EXISTS Paso_Detalle_Evaluacion_Cuenta (
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Evaluacion BIGINT NOT NULL DEFAULT 0,
  Id_Cuenta VARCHAR(50) NOT NULL DEFAULT '',
  Valor DOUBLE NOT NULL DEFAULT 0,
  KEY (Id_Usuario, Id_Evaluacion)
);
CREATE TABLE IF NOT EXISTS Paso_Detalle_Evaluacion_Variable (
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Evaluacion BIGINT NOT NULL DEFAULT 0,
  Id_Variable VARCHAR(50) NOT NULL DEFAULT '',
  Valor DOUBLE NOT NULL DEFAULT 0,
  KEY (Id_Usuario, Id_Evaluacion)
);
CREATE TABLE IF NOT EXISTS Paso_Detalle_Evaluacion_VarTemp (
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Evaluacion BIGINT NOT NULL DEFAULT 0,
  Id_VarTemp VARCHAR(50) NOT NULL DEFAULT '',
  Valor DOUBLE NOT NULL DEFAULT 0,
  KEY (Id_Usuario, Id_Evaluacion)
);
CREATE TABLE IF NOT EXISTS Paso_Detalle_Evaluacion_Indicador (
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Evaluacion BIGINT NOT NULL DEFAULT 0,
  Id_Indicador VARCHAR(50) NOT NULL DEFAULT '',
  Valor DOUBLE NOT NULL DEFAULT 0,
  ResultadoIndicador VARCHAR(20) NOT NULL DEFAULT '',
  KEY (Id_Usuario, Id_Evaluacion)
);
-- Must not share Id_Plantilla, Id_Usuario, Comentario or Fecha_* names with Institucion.
CREATE TABLE IF NOT EXISTS Expectativa (
  Id_Expectativa INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Id_Institucion INT NOT NULL DEFAULT 0,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Comentario VARCHAR(2000) NOT NULL DEFAULT '',
  Fecha_Creacion DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Fecha_Expectativa DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Fecha_Contable1 DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Fecha_Contable2 DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Fecha_Contable3 DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Fecha_Contable4 DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP
);

-- ---------------------------------------------------------------- goals
CREATE TABLE IF NOT EXISTS MetasIndicador (
  Id_MetasIndicador INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Id_Institucion INT NOT NULL DEFAULT 0,
  `Año` INT NOT NULL DEFAULT 0,
  Fecha_Creacion DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Estado INT NOT NULL DEFAULT 0,
  UNIQUE KEY (Id_Pais, Id_Plantilla, Id_Institucion, `Año`)
);
CREATE TABLE IF NOT EXISTS Detalle_MetasIndicador (
  Id_MetasIndicador INT NOT NULL,
  Id_Indicador VARCHAR(50) NOT NULL,
  Enero DOUBLE NOT NULL DEFAULT 0, Febrero DOUBLE NOT NULL DEFAULT 0, Marzo DOUBLE NOT NULL DEFAULT 0,
  Abril DOUBLE NOT NULL DEFAULT 0, Mayo DOUBLE NOT NULL DEFAULT 0, Junio DOUBLE NOT NULL DEFAULT 0,
  Julio DOUBLE NOT NULL DEFAULT 0, Agosto DOUBLE NOT NULL DEFAULT 0, Septiembre DOUBLE NOT NULL DEFAULT 0,
  Octubre DOUBLE NOT NULL DEFAULT 0, Noviembre DOUBLE NOT NULL DEFAULT 0, Diciembre DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_MetasIndicador, Id_Indicador)
);
-- Id_Tipo_Metas 1 manual, 2 generated from the December evaluation of the year before.
-- Estado 1 = blocked.
CREATE TABLE IF NOT EXISTS MetasMonitoreo (
  Id_MetasMonitoreo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Id_Institucion INT NOT NULL DEFAULT 0,
  `Año` INT NOT NULL DEFAULT 0,
  Fecha_Creacion DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Tipo_Metas INT NOT NULL DEFAULT 1,
  Estado INT NOT NULL DEFAULT 0,
  UNIQUE KEY (Id_Pais, Id_Plantilla, Id_Institucion, `Año`)
);
CREATE TABLE IF NOT EXISTS Detalle_MetasMonitoreo (
  Id_MetasMonitoreo INT NOT NULL,
  Id_Cuenta VARCHAR(50) NOT NULL,
  Enero DOUBLE NOT NULL DEFAULT 0, Febrero DOUBLE NOT NULL DEFAULT 0, Marzo DOUBLE NOT NULL DEFAULT 0,
  Abril DOUBLE NOT NULL DEFAULT 0, Mayo DOUBLE NOT NULL DEFAULT 0, Junio DOUBLE NOT NULL DEFAULT 0,
  Julio DOUBLE NOT NULL DEFAULT 0, Agosto DOUBLE NOT NULL DEFAULT 0, Septiembre DOUBLE NOT NULL DEFAULT 0,
  Octubre DOUBLE NOT NULL DEFAULT 0, Noviembre DOUBLE NOT NULL DEFAULT 0, Diciembre DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Id_MetasMonitoreo, Id_Cuenta)
);

-- ---------------------------------------------------------------- report tables, per user
-- Filled by SP_CARGA_TABLA_INFORME_RANKING: up to five indicators with their sort direction.
CREATE TABLE IF NOT EXISTS Informe_Ranking (
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Plantilla INT NOT NULL DEFAULT 0,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Num INT NOT NULL DEFAULT 0,
  Institucion INT NOT NULL DEFAULT 0,
  Fecha_Contable VARCHAR(30) NOT NULL DEFAULT '',
  Ind1 DOUBLE NOT NULL DEFAULT 0, Ind2 DOUBLE NOT NULL DEFAULT 0, Ind3 DOUBLE NOT NULL DEFAULT 0,
  Ind4 DOUBLE NOT NULL DEFAULT 0, Ind5 DOUBLE NOT NULL DEFAULT 0,
  Id_Ind1 VARCHAR(50) NOT NULL DEFAULT '', Id_Ind2 VARCHAR(50) NOT NULL DEFAULT '', Id_Ind3 VARCHAR(50) NOT NULL DEFAULT '',
  Id_Ind4 VARCHAR(50) NOT NULL DEFAULT '', Id_Ind5 VARCHAR(50) NOT NULL DEFAULT '',
  Ord1 VARCHAR(10) NOT NULL DEFAULT '', Ord2 VARCHAR(10) NOT NULL DEFAULT '', Ord3 VARCHAR(10) NOT NULL DEFAULT '',
  Ord4 VARCHAR(10) NOT NULL DEFAULT '', Ord5 VARCHAR(10) NOT NULL DEFAULT '',
  KEY (Id_Pais, Id_Usuario)
);
-- Filled by SP_CARGA_TABLA_INFORME_EVALUACION_GRAFICOS: the value of each chosen code in each
-- chosen evaluation, read by the Evaluacion_Graficos reports for (Id_Pais, Id_Usuario).
CREATE TABLE IF NOT EXISTS Informe_Evaluacion_Graficos (
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Evaluacion BIGINT NOT NULL DEFAULT 0,
  Fecha_Contable DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Institucion VARCHAR(255) NOT NULL DEFAULT '',
  Codigo VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Valor DOUBLE NOT NULL DEFAULT 0,
  Orden INT NOT NULL DEFAULT 0,
  KEY (Id_Pais, Id_Usuario)
);
-- Filled by SP_CARGA_TABLE_INFORME_CALIFICACION from the Ponderacion_Calificacion formulas.
CREATE TABLE IF NOT EXISTS Informe_Calificacion (
  Id_Pais INT NOT NULL DEFAULT 0,
  Id_Usuario INT NOT NULL DEFAULT 0,
  Id_Evaluacion BIGINT NOT NULL DEFAULT 0,
  Institucion VARCHAR(255) NOT NULL DEFAULT '',
  Fecha_Contable DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP,
  Id_Indicador VARCHAR(50) NOT NULL DEFAULT '',
  Descripcion VARCHAR(255) NOT NULL DEFAULT '',
  Valor DOUBLE NOT NULL DEFAULT 0,
  Formula VARCHAR(2000) NOT NULL DEFAULT '',
  Porcentaje DOUBLE NOT NULL DEFAULT 0,
  Puntaje DOUBLE NOT NULL DEFAULT 0,
  KEY (Id_Pais, Id_Usuario)
);
