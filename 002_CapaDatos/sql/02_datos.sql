-- Reference rows the program needs before a user can do anything: the type tables whose ids
-- the code names, one country, one template, the administrator (login admin, password admin)
-- and the version row that SP_VALIDACION_VERSION returns for the program's build.
SET NAMES utf8mb4;

INSERT IGNORE INTO Pais (Id_Pais, Descripcion, Puntodecimal) VALUES (1, 'País', '.');

INSERT IGNORE INTO Tipo_Institucion (Id_Tipo_Institucion, Descripcion) VALUES
  (1, 'Federación'), (2, 'Cooperativa'), (3, 'Sucursal');

-- 1 administrator; Tipo_UsuarioCD lists types 1 and 2 only.
INSERT IGNORE INTO Tipo_Usuario (Id_Tipo_Usuario, Descripcion) VALUES
  (1, 'Administrador'), (2, 'Usuario');

-- Account classes of UI/AdmCuentas.vb (prefixes A, P, G, I, C, O).
INSERT IGNORE INTO Tipo_Cuenta (Id_TipoCuenta, Descripcion) VALUES
  (1, 'Activo'), (2, 'Pasivo'), (3, 'Patrimonio'), (4, 'Resultado de gestión'),
  (5, 'Cuentas de control'), (6, 'Cuentas de orden');

INSERT IGNORE INTO Tipo_Evaluacion (Id_Tipo_Evaluacion, `Descripción`) VALUES
  (1, 'Individual'), (2, 'Consolidada');

-- The user's kind of template access: 1 one template, 2 several (Usuario.Id_Plantilla_Multiple).
INSERT IGNORE INTO Tipo_Plantilla (Id_Tipo_Plantilla, Descripcion) VALUES
  (1, 'Única'), (2, 'Múltiple');

INSERT IGNORE INTO Tipo_Cuadratura (Id_Tipo_Cuadratura, Descripcion) VALUES
  (1, 'Activo = Pasivo + Patrimonio'), (2, 'Sin cuadratura');

INSERT IGNORE INTO Tipo_Bitacora (Id_Tipo_Bitacora, Descripcion) VALUES
  (1, 'Ingreso al sistema'), (2, 'Salida del sistema'), (3, 'Mantención'), (4, 'Evaluación');

-- 1: to users; any other type: to institutions (UI/AdmMensaje.vb).
INSERT IGNORE INTO Tipo_Mensaje (Id_Tipo_Mensaje, Descripcion) VALUES
  (1, 'Usuarios'), (2, 'Instituciones');

-- The kinds of data a bookmark shows (FrmMarcadores), under which AdmMarcadores groups them.
INSERT IGNORE INTO Tipo_Marcador (Id_Tipo_Marcador, Descripcion) VALUES
  (1, 'Indicador'), (2, 'Cuentas'), (3, 'Variables'), (4, 'Variable Temporal');

INSERT IGNORE INTO Plantilla (Id_Plantilla, Id_Pais, Descripcion, Creado_Usuario, Modificado_Usuario,
  Plantilla_Vigente, Id_Tipo_Cuadratura)
  VALUES (1, 1, 'Plantilla', 1, 1, 1, 1);

-- The administrator: type 1, every permission flag set; VisualizarAdministracion 0, the value
-- with which FrmAbrirMetasMonitoreo grants type 1 the delete button.
INSERT IGNORE INTO Usuario (Id_Usuario, Id_Pais, Login, Passwd, Id_Tipo_Usuario, Id_Institucion, Nombre,
  Id_Tipo_Plantilla, Id_Plantilla, Id_Plantilla_Multiple, Estado, VistoBueno, Restriccion, CambioPassword,
  Bloqueo, Desbloquear, QuitarVistoBueno, EliminarEvaluacion, ModificarEvaluacion, CrearEvaluacion,
  Consolidacion, Marcador, IngresoMetasEstadosFinancieros, IngresoMetasIndicadores,
  VisualizarAdministracion, ExpectativasFinancieras)
  VALUES (1, 1, 'admin', 'admin', 1, 0, 'Administrador',
  1, 1, '', 1, 1, 0, 0,
  0, 1, 1, 1, 1, 1,
  1, 1, 1, 1,
  0, 1);

-- Compared with the program's build version (VersionCN); Url is offered when they differ.
INSERT IGNORE INTO Version (Id_Version, Descripcion, Url) VALUES (1, '1.0.0.0', 'http://localhost/');

-- The first level of the template's indicator trees, under which the indicator editors add the
-- rest: the risk and management analyses (derived, Subtipo 0 and 1; SP_LISTADO_INDICADOR_MODULO
-- reads their modules), and the root of the fund indicators (AdmIndicadores_Fondo).
INSERT IGNORE INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Tipo, Subtipo, Nivel, Nivel1, Rango1, Rango2)
  VALUES (1, 1, 'RIESGO', 'Análisis de Riesgo', 1, 0, 1, 1, -999, -999), (1, 1, 'GESTION', 'Análisis de Gestión', 1, 1, 1, 2, -999, -999);
INSERT IGNORE INTO Indicador_Fondo (Id_Pais, Id_Plantilla, Id_Indicador, Descripcion, Tipo, Nivel, Nivel1, Orden)
  VALUES (1, 1, 'FONDO', 'Indicadores del Fondo', 1, 1, 1, 1);
