-- Maintenance procedures of the AlertaTemprana database, for MariaDB (load with the mysql client).
-- Each procedure takes its IN parameters in the order its CapaDatos caller writes the arguments.
-- TipoMantencion: 1 insert, 2 update, 3 delete, 4 insert before the given position; procedures
-- whose callers pass no such code insert or update the row by its key. Procedures called with
-- ExecuteReader return the row that the caller reads back (the new id) and nothing before it.
SET NAMES utf8mb4;

DELIMITER $$

-- Date text sent by the program: yyyymmdd; yyyymm or a month as the lists show it ("Diciembre
-- 2025"), both its last day; yyyy-mm-dd or dd-mm-yyyy with an optional hh:mm:ss ('/' or '.' also
-- taken between the parts of the date; mm-dd-yyyy when the middle part is above 12). '' is
-- 1900-01-01, as SQL Server converts it; NULL and other text give NULL.
DROP FUNCTION IF EXISTS FN_MANT_FECHA $$
CREATE FUNCTION FN_MANT_FECHA(p_Texto VARCHAR(40)) RETURNS DATETIME DETERMINISTIC
BEGIN
  DECLARE v VARCHAR(40) DEFAULT REGEXP_REPLACE(TRIM(p_Texto), '^([0-9]+)[/.]([0-9]+)[/.]', '\\1-\\2-');
  IF v REGEXP '^[a-z]+ [0-9]{4}$' THEN
    SET v = CONCAT(SUBSTRING_INDEX(v, ' ', -1), LPAD(FIELD(SUBSTRING_INDEX(v, ' ', 1), 'Enero', 'Febrero', 'Marzo', 'Abril',
      'Mayo', 'Junio', 'Julio', 'Agosto', 'Septiembre', 'Octubre', 'Noviembre', 'Diciembre'), 2, '0'));
  END IF;
  RETURN CASE WHEN v = '' THEN '1900-01-01'
    WHEN v REGEXP '^[0-9]{8}$' THEN STR_TO_DATE(v, '%Y%m%d')
    WHEN v REGEXP '^[0-9]{6}$' THEN LAST_DAY(STR_TO_DATE(CONCAT(v, '01'), '%Y%m%d'))
    WHEN v REGEXP '^[0-9]{4}-' THEN STR_TO_DATE(v, '%Y-%m-%d %H:%i:%s')
    WHEN v REGEXP '^[0-9]{1,2}-[0-9]{1,2}-[0-9]{4}' THEN STR_TO_DATE(v,
      IF(SUBSTRING_INDEX(SUBSTRING_INDEX(v, '-', 2), '-', -1) > 12, '%m-%d-%Y %H:%i:%s', '%d-%m-%Y %H:%i:%s')) END;
END $$

-- ---------------------------------------------------------------- help links and log
-- Fixed slots 1..5 per country (UI/AdmAyuda.vb writes all five on every save).
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_AYUDA $$
CREATE PROCEDURE SP_MANTENEDOR_AYUDA(IN p_Id_Ayuda INT, IN p_Descripcion VARCHAR(255), IN p_Url VARCHAR(500),
  IN p_Id_Pais INT, IN p_Estado INT)
BEGIN
  IF EXISTS (SELECT 1 FROM Ayuda WHERE Id_Pais = p_Id_Pais AND Id_Ayuda = p_Id_Ayuda) THEN
    UPDATE Ayuda SET Descripcion = p_Descripcion, Url = p_Url, Estado = p_Estado
      WHERE Id_Pais = p_Id_Pais AND Id_Ayuda = p_Id_Ayuda;
  ELSE
    INSERT INTO Ayuda (Id_Pais, Id_Ayuda, Descripcion, Url, Estado)
      VALUES (p_Id_Pais, p_Id_Ayuda, p_Descripcion, p_Url, p_Estado);
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_GRABA_BITACORA $$
CREATE PROCEDURE SP_GRABA_BITACORA(IN p_Id_Usuario INT, IN p_Id_Tipo_Bitacora INT, IN p_Descripcion VARCHAR(1000),
  IN p_Id_Pais INT)
BEGIN
  INSERT INTO Bitacora (Id_Usuario, Fecha, Id_Tipo_Bitacora, Descripcion, Id_Pais)
    VALUES (p_Id_Usuario, NOW(), p_Id_Tipo_Bitacora, p_Descripcion, p_Id_Pais);
END $$

-- ---------------------------------------------------------------- institutions
-- Institucion rows: type 1 federation, 2 cooperative, 3 branch. Id 0 on insert takes the next id.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_COOPERATIVAS $$
CREATE PROCEDURE SP_MANTENEDOR_COOPERATIVAS(IN p_Id_Institucion INT, IN p_Descripcion VARCHAR(255),
  IN p_Id_Tipo_Cooperativa INT, IN p_Id_Federacion INT, IN p_Id_Pais INT, IN p_Permitir_Bloqueo INT,
  IN p_TipoMantencion INT, IN p_Acronimo VARCHAR(50), IN p_Codigo_Auxiliar VARCHAR(50))
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Institucion (Id_Institucion, Id_Pais, Descripcion, Id_Tipo_Institucion, Id_Federacion,
      Id_Tipo_Cooperativa, Permitir_Bloqueo, Acronimo, Codigo_Auxiliar)
      VALUES (NULLIF(p_Id_Institucion, 0), p_Id_Pais, p_Descripcion, 2, p_Id_Federacion,
      p_Id_Tipo_Cooperativa, p_Permitir_Bloqueo, p_Acronimo, p_Codigo_Auxiliar);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Institucion SET Descripcion = p_Descripcion, Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa,
      Id_Federacion = p_Id_Federacion, Permitir_Bloqueo = p_Permitir_Bloqueo, Acronimo = p_Acronimo,
      Codigo_Auxiliar = p_Codigo_Auxiliar
      WHERE Id_Pais = p_Id_Pais AND Id_Institucion = p_Id_Institucion AND Id_Tipo_Institucion = 2;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Institucion
      WHERE Id_Pais = p_Id_Pais AND Id_Institucion = p_Id_Institucion AND Id_Tipo_Institucion = 2;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_SUCURSAL $$
CREATE PROCEDURE SP_MANTENEDOR_SUCURSAL(IN p_Id_Sucursal INT, IN p_Descripcion VARCHAR(255), IN p_Id_Federacion INT,
  IN p_Id_Cooperativa INT, IN p_Id_Pais INT, IN p_Permitir_Bloqueo INT, IN p_TipoMantencion INT,
  IN p_Acronimo VARCHAR(50), IN p_Codigo_Auxiliar VARCHAR(50))
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Institucion (Id_Institucion, Id_Pais, Descripcion, Id_Tipo_Institucion, Id_Federacion,
      Id_Cooperativa, Permitir_Bloqueo, Acronimo, Codigo_Auxiliar)
      VALUES (NULLIF(p_Id_Sucursal, 0), p_Id_Pais, p_Descripcion, 3, p_Id_Federacion,
      p_Id_Cooperativa, p_Permitir_Bloqueo, p_Acronimo, p_Codigo_Auxiliar);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Institucion SET Descripcion = p_Descripcion, Id_Federacion = p_Id_Federacion,
      Id_Cooperativa = p_Id_Cooperativa, Permitir_Bloqueo = p_Permitir_Bloqueo, Acronimo = p_Acronimo,
      Codigo_Auxiliar = p_Codigo_Auxiliar
      WHERE Id_Pais = p_Id_Pais AND Id_Institucion = p_Id_Sucursal AND Id_Tipo_Institucion = 3;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Institucion
      WHERE Id_Pais = p_Id_Pais AND Id_Institucion = p_Id_Sucursal AND Id_Tipo_Institucion = 3;
  END IF;
END $$

-- Codigo 0 on insert takes the next id; UI/AdmFederacion.vb sends a typed code otherwise.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_FEDERACION $$
CREATE PROCEDURE SP_MANTENEDOR_FEDERACION(IN p_Codigo INT, IN p_Descripcion VARCHAR(255), IN p_Id_Pais INT,
  IN p_Bloqueo INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Institucion (Id_Institucion, Id_Pais, Descripcion, Id_Tipo_Institucion, Permitir_Bloqueo)
      VALUES (NULLIF(p_Codigo, 0), p_Id_Pais, p_Descripcion, 1, p_Bloqueo);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Institucion SET Descripcion = p_Descripcion, Permitir_Bloqueo = p_Bloqueo
      WHERE Id_Pais = p_Id_Pais AND Id_Institucion = p_Codigo AND Id_Tipo_Institucion = 1;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Institucion WHERE Id_Pais = p_Id_Pais AND Id_Institucion = p_Codigo AND Id_Tipo_Institucion = 1;
  END IF;
END $$

-- A type still used by an institution of the country is not deleted (the count check of
-- Tipo_CooperativaCD.Numero_Evaluaciones_por_Tipo_Cooperativa, UI/AdmTipoCooperativa.vb).
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_TIPO_COOPERATIVA $$
CREATE PROCEDURE SP_MANTENEDOR_TIPO_COOPERATIVA(IN p_Id_Tipo_Cooperativa INT, IN p_Descripcion VARCHAR(255),
  IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Tipo_Cooperativa (Id_Tipo_Cooperativa, Descripcion, Id_Pais)
      VALUES (NULLIF(p_Id_Tipo_Cooperativa, 0), p_Descripcion, p_Id_Pais);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Tipo_Cooperativa SET Descripcion = p_Descripcion
      WHERE Id_Pais = p_Id_Pais AND Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Tipo_Cooperativa WHERE Id_Pais = p_Id_Pais AND Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa
      AND NOT EXISTS (SELECT 1 FROM Institucion I
                      WHERE I.Id_Pais = p_Id_Pais AND I.Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa);
  END IF;
END $$

-- ---------------------------------------------------------------- templates and their contents
-- Id 0 on insert takes the next id. Every write stamps Fecha_Modificacion and Modificado_Usuario.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_PLANTILLA $$
CREATE PROCEDURE SP_MANTENEDOR_PLANTILLA(IN p_Id_Plantilla INT, IN p_Descripcion VARCHAR(255),
  IN p_Modificado_Usuario INT, IN p_Id_Pais INT, IN p_TipoMantencion INT, IN p_Plantilla_Vigente INT,
  IN p_Id_Tipo_Cuadratura INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Plantilla (Id_Plantilla, Id_Pais, Descripcion, Fecha_Creacion, Fecha_Modificacion, Creado_Usuario,
      Modificado_Usuario, Plantilla_Vigente, Id_Tipo_Cuadratura)
      VALUES (NULLIF(p_Id_Plantilla, 0), p_Id_Pais, p_Descripcion, NOW(), NOW(), p_Modificado_Usuario,
      p_Modificado_Usuario, p_Plantilla_Vigente, p_Id_Tipo_Cuadratura);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Plantilla SET Descripcion = p_Descripcion, Fecha_Modificacion = NOW(),
      Modificado_Usuario = p_Modificado_Usuario, Plantilla_Vigente = p_Plantilla_Vigente,
      Id_Tipo_Cuadratura = p_Id_Tipo_Cuadratura
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Plantilla WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_CUENTAS $$
CREATE PROCEDURE SP_MANTENEDOR_CUENTAS(IN p_Id_Cuenta VARCHAR(50), IN p_Descripcion VARCHAR(255), IN p_Tipo INT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Cuenta (Id_Pais, Id_Plantilla, Id_Cuenta, Descripcion, Tipo)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Cuenta, p_Descripcion, p_Tipo);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Cuenta SET Descripcion = p_Descripcion, Tipo = p_Tipo
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Cuenta = p_Id_Cuenta;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Cuenta WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Cuenta = p_Id_Cuenta;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_RESPUESTAS $$
CREATE PROCEDURE SP_MANTENEDOR_RESPUESTAS(IN p_Id_Respuesta INT, IN p_Descripcion VARCHAR(255),
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Respuesta (Id_Pais, Id_Plantilla, Id_Respuesta, Descripcion)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Respuesta, p_Descripcion);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Respuesta SET Descripcion = p_Descripcion
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Respuesta = p_Id_Respuesta;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Respuesta WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Respuesta = p_Id_Respuesta;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_VARIABLES $$
CREATE PROCEDURE SP_MANTENEDOR_VARIABLES(IN p_Id_Variable VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Id_Tipo_Variable INT, IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT,
  IN p_Id_Tipo_Cooperativa INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Variable (Id_Pais, Id_Plantilla, Id_Variable, Descripcion, Id_Tipo_Variable, Id_Tipo_Cooperativa)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Variable, p_Descripcion, p_Id_Tipo_Variable, p_Id_Tipo_Cooperativa);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Variable SET Descripcion = p_Descripcion, Id_Tipo_Variable = p_Id_Tipo_Variable,
      Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable = p_Id_Variable;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Variable WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable = p_Id_Variable;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_VARTEMP $$
CREATE PROCEDURE SP_MANTENEDOR_VARTEMP(IN p_Id_VarTemp VARCHAR(50), IN p_Descripcion VARCHAR(255), IN p_Formula TEXT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarTemp (Id_Pais, Id_Plantilla, Id_VarTemp, Descripcion, Formula)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_VarTemp, p_Descripcion, p_Formula);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarTemp SET Descripcion = p_Descripcion, Formula = p_Formula
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarTemp = p_Id_VarTemp;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarTemp WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarTemp = p_Id_VarTemp;
  END IF;
END $$

-- The delete also removes the variable's values (Detalle_Variable_Global).
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_VARIABLE_GLOBAL $$
CREATE PROCEDURE SP_MANTENEDOR_VARIABLE_GLOBAL(IN p_Id_Variable_Global VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Variable_Global (Id_Pais, Id_Plantilla, Id_Variable_Global, Descripcion)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Variable_Global, p_Descripcion);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Variable_Global SET Descripcion = p_Descripcion
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable_Global = p_Id_Variable_Global;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_Variable_Global
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable_Global = p_Id_Variable_Global;
    DELETE FROM Variable_Global
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable_Global = p_Id_Variable_Global;
  END IF;
END $$

-- One value per variable and accounting date; the caller passes no operation code.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_DETALLE_VARIABLE_GLOBAL $$
CREATE PROCEDURE SP_MANTENEDOR_DETALLE_VARIABLE_GLOBAL(IN p_Id_Variable_Global VARCHAR(50),
  IN p_Fecha_Contable VARCHAR(40), IN p_Valor DOUBLE, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Fecha DATETIME DEFAULT FN_MANT_FECHA(p_Fecha_Contable);
  IF EXISTS (SELECT 1 FROM Detalle_Variable_Global WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla
             AND Id_Variable_Global = p_Id_Variable_Global AND Fecha_Contable = v_Fecha) THEN
    UPDATE Detalle_Variable_Global SET Valor = p_Valor
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable_Global = p_Id_Variable_Global
      AND Fecha_Contable = v_Fecha;
  ELSE
    INSERT INTO Detalle_Variable_Global (Id_Pais, Id_Plantilla, Id_Variable_Global, Fecha_Contable, Valor)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Variable_Global, v_Fecha, p_Valor);
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_VARIABLE_PERIODO_ANTERIOR $$
CREATE PROCEDURE SP_MANTENEDOR_VARIABLE_PERIODO_ANTERIOR(IN p_Id_VarPeriodo_Anterior VARCHAR(50),
  IN p_Descripcion VARCHAR(255), IN p_Id_Origen VARCHAR(50), IN p_Periodo INT, IN p_Mes INT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarPeriodo_Anterior (Id_Pais, Id_Plantilla, Id_VarPeriodo_Anterior, Id_Origen, Descripcion, Periodo, Mes)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_VarPeriodo_Anterior, p_Id_Origen, p_Descripcion, p_Periodo, p_Mes);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarPeriodo_Anterior SET Id_Origen = p_Id_Origen, Descripcion = p_Descripcion, Periodo = p_Periodo, Mes = p_Mes
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPeriodo_Anterior = p_Id_VarPeriodo_Anterior;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarPeriodo_Anterior
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPeriodo_Anterior = p_Id_VarPeriodo_Anterior;
  END IF;
END $$

-- The five accumulated and average definitions share one shape: (id, description, origin code,
-- Periodo, Incluir_Evaluacion, Mes, TipoMantencion, template, country).
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_ACUMULADO_VARIABLE $$
CREATE PROCEDURE SP_MANTENEDOR_ACUMULADO_VARIABLE(IN p_Id VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Id_Origen VARCHAR(50), IN p_Periodo INT, IN p_Incluir_Evaluacion INT, IN p_Mes INT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarAcumulado_Variable (Id_Pais, Id_Plantilla, Id_VarAcumulado_Variable, Id_Origen, Descripcion,
      Periodo, Incluir_Evaluacion, Mes)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id, p_Id_Origen, p_Descripcion, p_Periodo, p_Incluir_Evaluacion, p_Mes);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarAcumulado_Variable SET Id_Origen = p_Id_Origen, Descripcion = p_Descripcion, Periodo = p_Periodo,
      Incluir_Evaluacion = p_Incluir_Evaluacion, Mes = p_Mes
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_Variable = p_Id;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarAcumulado_Variable
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_Variable = p_Id;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_ACUMULADO_VARTEMP $$
CREATE PROCEDURE SP_MANTENEDOR_ACUMULADO_VARTEMP(IN p_Id VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Id_Origen VARCHAR(50), IN p_Periodo INT, IN p_Incluir_Evaluacion INT, IN p_Mes INT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarAcumulado_VarTemp (Id_Pais, Id_Plantilla, Id_VarAcumulado_VarTemp, Id_Origen, Descripcion,
      Periodo, Incluir_Evaluacion, Mes)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id, p_Id_Origen, p_Descripcion, p_Periodo, p_Incluir_Evaluacion, p_Mes);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarAcumulado_VarTemp SET Id_Origen = p_Id_Origen, Descripcion = p_Descripcion, Periodo = p_Periodo,
      Incluir_Evaluacion = p_Incluir_Evaluacion, Mes = p_Mes
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_VarTemp = p_Id;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarAcumulado_VarTemp
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_VarTemp = p_Id;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_PROMEDIO_CUENTA $$
CREATE PROCEDURE SP_MANTENEDOR_PROMEDIO_CUENTA(IN p_Id VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Id_Origen VARCHAR(50), IN p_Periodo INT, IN p_Incluir_Evaluacion INT, IN p_Mes INT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarPromedio_Cuenta (Id_Pais, Id_Plantilla, Id_VarPromedio_Cuenta, Id_Origen, Descripcion,
      Periodo, Incluir_Evaluacion, Mes)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id, p_Id_Origen, p_Descripcion, p_Periodo, p_Incluir_Evaluacion, p_Mes);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarPromedio_Cuenta SET Id_Origen = p_Id_Origen, Descripcion = p_Descripcion, Periodo = p_Periodo,
      Incluir_Evaluacion = p_Incluir_Evaluacion, Mes = p_Mes
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_Cuenta = p_Id;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarPromedio_Cuenta
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_Cuenta = p_Id;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_PROMEDIO_VARIABLE $$
CREATE PROCEDURE SP_MANTENEDOR_PROMEDIO_VARIABLE(IN p_Id VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Id_Origen VARCHAR(50), IN p_Periodo INT, IN p_Incluir_Evaluacion INT, IN p_Mes INT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarPromedio_Variable (Id_Pais, Id_Plantilla, Id_VarPromedio_Variable, Id_Origen, Descripcion,
      Periodo, Incluir_Evaluacion, Mes)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id, p_Id_Origen, p_Descripcion, p_Periodo, p_Incluir_Evaluacion, p_Mes);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarPromedio_Variable SET Id_Origen = p_Id_Origen, Descripcion = p_Descripcion, Periodo = p_Periodo,
      Incluir_Evaluacion = p_Incluir_Evaluacion, Mes = p_Mes
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_Variable = p_Id;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarPromedio_Variable
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_Variable = p_Id;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_PROMEDIO_VARTEMP $$
CREATE PROCEDURE SP_MANTENEDOR_PROMEDIO_VARTEMP(IN p_Id VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Id_Origen VARCHAR(50), IN p_Periodo INT, IN p_Incluir_Evaluacion INT, IN p_Mes INT,
  IN p_TipoMantencion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarPromedio_VarTemp (Id_Pais, Id_Plantilla, Id_VarPromedio_VarTemp, Id_Origen, Descripcion,
      Periodo, Incluir_Evaluacion, Mes)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id, p_Id_Origen, p_Descripcion, p_Periodo, p_Incluir_Evaluacion, p_Mes);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarPromedio_VarTemp SET Id_Origen = p_Id_Origen, Descripcion = p_Descripcion, Periodo = p_Periodo,
      Incluir_Evaluacion = p_Incluir_Evaluacion, Mes = p_Mes
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_VarTemp = p_Id;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarPromedio_VarTemp
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_VarTemp = p_Id;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_PARAMETRO $$
CREATE PROCEDURE SP_MANTENEDOR_PARAMETRO(IN p_Id_Parametro INT, IN p_Descripcion VARCHAR(255), IN p_Valor VARCHAR(50),
  IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Parametro (Id_Pais, Id_Plantilla, Id_Parametro, Valor, Descripcion)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Parametro, p_Valor, p_Descripcion);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Parametro SET Descripcion = p_Descripcion
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Parametro = p_Id_Parametro AND Valor = p_Valor;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Parametro
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Parametro = p_Id_Parametro AND Valor = p_Valor;
  END IF;
END $$

-- UI/AdmInformeCalificacion.vb saves new and edited rows with code 1, so 1 and 2 both upsert.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_PONDERACION_CALIFICACION $$
CREATE PROCEDURE SP_MANTENEDOR_PONDERACION_CALIFICACION(IN p_Id_Indicador VARCHAR(50), IN p_Formula VARCHAR(2000),
  IN p_Porcentaje DOUBLE, IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 3 THEN
    DELETE FROM Ponderacion_Calificacion
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Id_Indicador;
  ELSEIF EXISTS (SELECT 1 FROM Ponderacion_Calificacion
                 WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Id_Indicador) THEN
    UPDATE Ponderacion_Calificacion SET Formula = p_Formula, Porcentaje = p_Porcentaje
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Id_Indicador;
  ELSE
    INSERT INTO Ponderacion_Calificacion (Id_Pais, Id_Plantilla, Id_Indicador, Formula, Porcentaje)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Indicador, p_Formula, p_Porcentaje);
  END IF;
END $$

-- One row per template: 1 and 2 both write it, 3 removes it.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_VOLATILIDAD $$
CREATE PROCEDURE SP_MANTENEDOR_VOLATILIDAD(IN p_Desviacion DOUBLE, IN p_Periodos INT, IN p_Id_Plantilla INT,
  IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 3 THEN
    DELETE FROM Volatilidad WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla;
  ELSEIF EXISTS (SELECT 1 FROM Volatilidad WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla) THEN
    UPDATE Volatilidad SET Desviacion = p_Desviacion, Periodos = p_Periodos
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla;
  ELSE
    INSERT INTO Volatilidad (Id_Pais, Id_Plantilla, Desviacion, Periodos)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Desviacion, p_Periodos);
  END IF;
END $$

-- One row per template; the caller passes no operation code.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_ZSCORE $$
CREATE PROCEDURE SP_MANTENEDOR_ZSCORE(IN p_Descripcion VARCHAR(255), IN p_Formula VARCHAR(2000), IN p_Id_Plantilla INT,
  IN p_Id_Pais INT)
BEGIN
  IF EXISTS (SELECT 1 FROM Zscore WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla) THEN
    UPDATE Zscore SET Descripcion = p_Descripcion, Formula = p_Formula
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla;
  ELSE
    INSERT INTO Zscore (Id_Pais, Id_Plantilla, Descripcion, Formula)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Descripcion, p_Formula);
  END IF;
END $$

-- ---------------------------------------------------------------- schemes, cubes, reports
-- 1 appends (Orden 0 takes the next Orden of the tab), 4 inserts at Orden and moves the rows at
-- and below it of the same template and tab one place down.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_ESQUEMA $$
CREATE PROCEDURE SP_MANTENEDOR_ESQUEMA(IN p_Id_Esquema INT, IN p_Descripcion VARCHAR(255), IN p_Id_Codigo VARCHAR(50),
  IN p_Id_Tipo_Esquema INT, IN p_Suma INT, IN p_Orden INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT,
  IN p_TipoMantencion INT)
BEGIN
  DECLARE v_Orden INT DEFAULT p_Orden;
  IF p_TipoMantencion = 1 AND v_Orden = 0 THEN
    SELECT IFNULL(MAX(Orden), 0) + 1 INTO v_Orden FROM Esquema
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Tipo_Esquema = p_Id_Tipo_Esquema;
  ELSEIF p_TipoMantencion = 4 THEN
    UPDATE Esquema SET Orden = Orden + 1
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Tipo_Esquema = p_Id_Tipo_Esquema
      AND Orden >= p_Orden;
  END IF;
  IF p_TipoMantencion IN (1, 4) THEN
    INSERT INTO Esquema (Id_Pais, Id_Plantilla, Id_Tipo_Esquema, Descripcion, Id_Codigo, Suma, Orden)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Tipo_Esquema, p_Descripcion, p_Id_Codigo, p_Suma, v_Orden);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Esquema SET Descripcion = p_Descripcion, Id_Codigo = p_Id_Codigo, Id_Tipo_Esquema = p_Id_Tipo_Esquema,
      Suma = p_Suma, Orden = p_Orden
      WHERE Id_Esquema = p_Id_Esquema AND Id_Pais = p_Id_Pais;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Esquema WHERE Id_Esquema = p_Id_Esquema AND Id_Pais = p_Id_Pais;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_ESQUEMA_METASINDICADOR $$
CREATE PROCEDURE SP_MANTENEDOR_ESQUEMA_METASINDICADOR(IN p_Id_Indicador VARCHAR(50), IN p_Id_Plantilla INT,
  IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Esquema_MetasIndicador (Id_Pais, Id_Plantilla, Id_Indicador)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Indicador);
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Esquema_MetasIndicador
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Id_Indicador;
  END IF;
END $$

-- Returns Id_Cubo (the new id on insert; UI/AdmCubo.vb links the first line to it).
-- The delete also removes the cube's lines.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_CUBO $$
CREATE PROCEDURE SP_MANTENEDOR_CUBO(IN p_Id_Cubo INT, IN p_Cabecera VARCHAR(2000), IN p_Separador VARCHAR(10),
  IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Cubo (Id_Pais, Id_Plantilla, Cabecera, Separador)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Cabecera, p_Separador);
    SELECT LAST_INSERT_ID() AS Id_Cubo;
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Cubo SET Cabecera = p_Cabecera, Separador = p_Separador, Id_Plantilla = p_Id_Plantilla
      WHERE Id_Cubo = p_Id_Cubo AND Id_Pais = p_Id_Pais;
    SELECT p_Id_Cubo AS Id_Cubo;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_Cubo WHERE Id_Cubo = p_Id_Cubo;
    DELETE FROM Cubo WHERE Id_Cubo = p_Id_Cubo AND Id_Pais = p_Id_Pais;
  END IF;
END $$

-- The lines of a cube are listed in Id_Detalle_Cubo order, so 4 (insert above the line whose
-- id is passed) moves that line and every later id one up and gives the new line the freed id.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_DETALLE_CUBO $$
CREATE PROCEDURE SP_MANTENEDOR_DETALLE_CUBO(IN p_Id_Detalle_Cubo INT, IN p_Id_Cubo INT,
  IN p_Id_Codigo_Origen VARCHAR(50), IN p_Acronimo VARCHAR(100), IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Detalle_Cubo (Id_Cubo, Id_Codigo_Origen, Acronimo) VALUES (p_Id_Cubo, p_Id_Codigo_Origen, p_Acronimo);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Detalle_Cubo SET Id_Codigo_Origen = p_Id_Codigo_Origen, Acronimo = p_Acronimo
      WHERE Id_Detalle_Cubo = p_Id_Detalle_Cubo;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_Cubo WHERE Id_Detalle_Cubo = p_Id_Detalle_Cubo;
  ELSEIF p_TipoMantencion = 4 THEN
    UPDATE Detalle_Cubo SET Id_Detalle_Cubo = Id_Detalle_Cubo + 1
      WHERE Id_Detalle_Cubo >= p_Id_Detalle_Cubo ORDER BY Id_Detalle_Cubo DESC;
    INSERT INTO Detalle_Cubo (Id_Detalle_Cubo, Id_Cubo, Id_Codigo_Origen, Acronimo)
      VALUES (p_Id_Detalle_Cubo, p_Id_Cubo, p_Id_Codigo_Origen, p_Acronimo);
  END IF;
END $$

-- The delete also removes the report's lines.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_INFORME_DINAMICO $$
CREATE PROCEDURE SP_MANTENEDOR_INFORME_DINAMICO(IN p_Id_Informe_Dinamico INT, IN p_Descripcion VARCHAR(255),
  IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_Estado INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Informe_Dinamico (Id_Pais, Id_Plantilla, Descripcion, Estado)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Descripcion, p_Estado);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Informe_Dinamico SET Descripcion = p_Descripcion, Id_Plantilla = p_Id_Plantilla, Estado = p_Estado
      WHERE Id_Informe_Dinamico = p_Id_Informe_Dinamico AND Id_Pais = p_Id_Pais;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_Informe_Dinamico WHERE Id_Informe_Dinamico = p_Id_Informe_Dinamico;
    DELETE FROM Informe_Dinamico WHERE Id_Informe_Dinamico = p_Id_Informe_Dinamico AND Id_Pais = p_Id_Pais;
  END IF;
END $$

-- Insert with Orden 0 (UI/AdmDetalle_Informe_Dinamico.vb) appends the line at the end of the report.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_DETALLE_INFORME_DINAMICO $$
CREATE PROCEDURE SP_MANTENEDOR_DETALLE_INFORME_DINAMICO(IN p_Id_Detalle_Informe_Dinamico INT,
  IN p_Id_Informe_Dinamico INT, IN p_Texto VARCHAR(1000), IN p_Grupo INT, IN p_Codigo VARCHAR(50), IN p_Orden INT,
  IN p_TipoMantencion INT)
BEGIN
  DECLARE v_Orden INT DEFAULT p_Orden;
  IF p_TipoMantencion = 1 THEN
    IF v_Orden = 0 THEN
      SELECT IFNULL(MAX(Orden), 0) + 1 INTO v_Orden FROM Detalle_Informe_Dinamico
        WHERE Id_Informe_Dinamico = p_Id_Informe_Dinamico;
    END IF;
    INSERT INTO Detalle_Informe_Dinamico (Id_Informe_Dinamico, Texto, Grupo, Codigo, Orden)
      VALUES (p_Id_Informe_Dinamico, p_Texto, p_Grupo, p_Codigo, v_Orden);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Detalle_Informe_Dinamico SET Id_Informe_Dinamico = p_Id_Informe_Dinamico, Texto = p_Texto, Grupo = p_Grupo,
      Codigo = p_Codigo, Orden = p_Orden
      WHERE Id_Detalle_Informe_Dinamico = p_Id_Detalle_Informe_Dinamico;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_Informe_Dinamico WHERE Id_Detalle_Informe_Dinamico = p_Id_Detalle_Informe_Dinamico;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_MARCADOR $$
CREATE PROCEDURE SP_MANTENEDOR_MARCADOR(IN p_Id_Marcador VARCHAR(100), IN p_Descripcion VARCHAR(255),
  IN p_Msg1 VARCHAR(2000), IN p_Msg2 VARCHAR(2000), IN p_Msg3 VARCHAR(2000), IN p_Id_Codigo VARCHAR(50),
  IN p_Id_Tipo_Marcador INT, IN p_Id_Usuario INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Marcador (Id_Pais, Id_Plantilla, Id_Usuario, Id_Marcador, Descripcion, Msg1, Msg2, Msg3, Id_Codigo,
      Id_Tipo_Marcador)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Usuario, p_Id_Marcador, p_Descripcion, p_Msg1, p_Msg2, p_Msg3, p_Id_Codigo,
      p_Id_Tipo_Marcador);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Marcador SET Descripcion = p_Descripcion, Msg1 = p_Msg1, Msg2 = p_Msg2, Msg3 = p_Msg3, Id_Codigo = p_Id_Codigo,
      Id_Tipo_Marcador = p_Id_Tipo_Marcador
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Usuario = p_Id_Usuario
      AND Id_Marcador = p_Id_Marcador;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Marcador WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Usuario = p_Id_Usuario
      AND Id_Marcador = p_Id_Marcador;
  END IF;
END $$

-- ---------------------------------------------------------------- messages
-- p_Seleccionador lists the addressees, each id followed by a comma ("5,12,13,"): user ids when
-- Id_Tipo_Mensaje is 1, institution ids otherwise. Insert and update rewrite Detalle_Mensaje
-- from it; the delete removes the message with its addressees.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_MENSAJES $$
CREATE PROCEDURE SP_MANTENEDOR_MENSAJES(IN p_Id_Mensaje INT, IN p_Descripcion VARCHAR(255), IN p_Texto TEXT,
  IN p_Id_Tipo_Mensaje INT, IN p_Estado INT, IN p_Id_Pais INT, IN p_Seleccionador TEXT, IN p_TipoMantencion INT)
BEGIN
  DECLARE v_Id INT DEFAULT p_Id_Mensaje;
  DECLARE v_Lista TEXT DEFAULT IFNULL(p_Seleccionador, '');
  DECLARE v_Item VARCHAR(20);
  DECLARE v_Num INT;
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Mensaje (Descripcion, Texto, Id_Tipo_Mensaje, Estado, Id_Pais)
      VALUES (p_Descripcion, p_Texto, p_Id_Tipo_Mensaje, p_Estado, p_Id_Pais);
    SET v_Id = LAST_INSERT_ID();
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Mensaje SET Descripcion = p_Descripcion, Texto = p_Texto, Id_Tipo_Mensaje = p_Id_Tipo_Mensaje,
      Estado = p_Estado
      WHERE Id_Mensaje = p_Id_Mensaje AND Id_Pais = p_Id_Pais;
  END IF;
  IF p_TipoMantencion IN (2, 3) THEN
    DELETE FROM Detalle_Mensaje WHERE Id_Mensaje = p_Id_Mensaje;
  END IF;
  IF p_TipoMantencion = 3 THEN
    DELETE FROM Mensaje WHERE Id_Mensaje = p_Id_Mensaje AND Id_Pais = p_Id_Pais;
  ELSEIF p_TipoMantencion IN (1, 2) THEN
    WHILE v_Lista <> '' DO
      SET v_Item = TRIM(SUBSTRING_INDEX(v_Lista, ',', 1));
      SET v_Lista = IF(LOCATE(',', v_Lista) > 0, SUBSTRING(v_Lista, LOCATE(',', v_Lista) + 1), '');
      IF v_Item REGEXP '^[0-9]+$' THEN
        SET v_Num = CAST(v_Item AS SIGNED);
        IF NOT EXISTS (SELECT 1 FROM Detalle_Mensaje WHERE Id_Mensaje = v_Id
                       AND IF(p_Id_Tipo_Mensaje = 1, Id_Usuario, Id_Institucion) = v_Num) THEN
          INSERT INTO Detalle_Mensaje (Id_Mensaje, Id_Usuario, Id_Institucion, Id_Pais)
            VALUES (v_Id, IF(p_Id_Tipo_Mensaje = 1, v_Num, 0), IF(p_Id_Tipo_Mensaje = 1, 0, v_Num), p_Id_Pais);
        END IF;
      END IF;
    END WHILE;
  END IF;
END $$

-- ---------------------------------------------------------------- forecasts and goals
-- Dates arrive as text (FN_MANT_FECHA). Returns Id_Expectativa (the new id on insert).
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_EXPECTATIVAS $$
CREATE PROCEDURE SP_MANTENEDOR_EXPECTATIVAS(IN p_Id_Expectativa INT, IN p_Descripcion VARCHAR(255),
  IN p_Comentario VARCHAR(2000), IN p_Fecha_Creacion VARCHAR(40), IN p_Fecha_Espectativa VARCHAR(40),
  IN p_Fecha_Contable1 VARCHAR(40), IN p_Fecha_Contable2 VARCHAR(40), IN p_Fecha_Contable3 VARCHAR(40),
  IN p_Fecha_Contable4 VARCHAR(40), IN p_Id_Institucion INT, IN p_Id_Usuario INT, IN p_Id_Plantilla INT,
  IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Expectativa (Id_Pais, Id_Plantilla, Id_Institucion, Id_Usuario, Descripcion, Comentario, Fecha_Creacion,
      Fecha_Expectativa, Fecha_Contable1, Fecha_Contable2, Fecha_Contable3, Fecha_Contable4)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Institucion, p_Id_Usuario, p_Descripcion, p_Comentario,
      FN_MANT_FECHA(p_Fecha_Creacion), FN_MANT_FECHA(p_Fecha_Espectativa), FN_MANT_FECHA(p_Fecha_Contable1),
      FN_MANT_FECHA(p_Fecha_Contable2), FN_MANT_FECHA(p_Fecha_Contable3), FN_MANT_FECHA(p_Fecha_Contable4));
    SELECT LAST_INSERT_ID() AS Id_Expectativa;
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Expectativa SET Id_Plantilla = p_Id_Plantilla, Id_Institucion = p_Id_Institucion, Id_Usuario = p_Id_Usuario,
      Descripcion = p_Descripcion, Comentario = p_Comentario, Fecha_Creacion = FN_MANT_FECHA(p_Fecha_Creacion),
      Fecha_Expectativa = FN_MANT_FECHA(p_Fecha_Espectativa), Fecha_Contable1 = FN_MANT_FECHA(p_Fecha_Contable1),
      Fecha_Contable2 = FN_MANT_FECHA(p_Fecha_Contable2), Fecha_Contable3 = FN_MANT_FECHA(p_Fecha_Contable3),
      Fecha_Contable4 = FN_MANT_FECHA(p_Fecha_Contable4)
      WHERE Id_Expectativa = p_Id_Expectativa AND Id_Pais = p_Id_Pais;
    SELECT p_Id_Expectativa AS Id_Expectativa;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Expectativa WHERE Id_Expectativa = p_Id_Expectativa AND Id_Pais = p_Id_Pais;
  END IF;
END $$

-- Returns Id_MetasIndicador (the new id on insert). The delete also removes the monthly targets.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_METASINDICADOR $$
CREATE PROCEDURE SP_MANTENEDOR_METASINDICADOR(IN p_Id_MetasIndicador INT, IN p_Fecha_Creacion VARCHAR(40),
  IN p_Anio INT, IN p_Id_Usuario INT, IN p_Id_Institucion INT, IN p_Estado INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT,
  IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO MetasIndicador (Id_Pais, Id_Plantilla, Id_Institucion, `Año`, Fecha_Creacion, Id_Usuario, Estado)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Institucion, p_Anio, FN_MANT_FECHA(p_Fecha_Creacion), p_Id_Usuario, p_Estado);
    SELECT LAST_INSERT_ID() AS Id_MetasIndicador;
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE MetasIndicador SET Id_Plantilla = p_Id_Plantilla, Id_Institucion = p_Id_Institucion, `Año` = p_Anio,
      Fecha_Creacion = FN_MANT_FECHA(p_Fecha_Creacion), Id_Usuario = p_Id_Usuario, Estado = p_Estado
      WHERE Id_MetasIndicador = p_Id_MetasIndicador AND Id_Pais = p_Id_Pais;
    SELECT p_Id_MetasIndicador AS Id_MetasIndicador;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_MetasIndicador WHERE Id_MetasIndicador = p_Id_MetasIndicador;
    DELETE FROM MetasIndicador WHERE Id_MetasIndicador = p_Id_MetasIndicador AND Id_Pais = p_Id_Pais;
  END IF;
END $$

-- Returns Id_MetasMonitoreo (the new id on insert). UI/FrmAbrirMetasMonitoreo.vb deletes with the
-- id and country only; the delete also removes the monthly targets.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_METASMONITOREO $$
CREATE PROCEDURE SP_MANTENEDOR_METASMONITOREO(IN p_Id_MetasMonitoreo INT, IN p_Fecha_Creacion VARCHAR(40),
  IN p_Anio INT, IN p_Id_Usuario INT, IN p_Id_Institucion INT, IN p_Id_Tipo_Metas INT, IN p_Estado INT,
  IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO MetasMonitoreo (Id_Pais, Id_Plantilla, Id_Institucion, `Año`, Fecha_Creacion, Id_Usuario, Id_Tipo_Metas,
      Estado)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Institucion, p_Anio, FN_MANT_FECHA(p_Fecha_Creacion), p_Id_Usuario,
      p_Id_Tipo_Metas, p_Estado);
    SELECT LAST_INSERT_ID() AS Id_MetasMonitoreo;
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE MetasMonitoreo SET Id_Plantilla = p_Id_Plantilla, Id_Institucion = p_Id_Institucion, `Año` = p_Anio,
      Fecha_Creacion = FN_MANT_FECHA(p_Fecha_Creacion), Id_Usuario = p_Id_Usuario, Id_Tipo_Metas = p_Id_Tipo_Metas,
      Estado = p_Estado
      WHERE Id_MetasMonitoreo = p_Id_MetasMonitoreo AND Id_Pais = p_Id_Pais;
    SELECT p_Id_MetasMonitoreo AS Id_MetasMonitoreo;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_MetasMonitoreo WHERE Id_MetasMonitoreo = p_Id_MetasMonitoreo;
    DELETE FROM MetasMonitoreo WHERE Id_MetasMonitoreo = p_Id_MetasMonitoreo AND Id_Pais = p_Id_Pais;
  END IF;
END $$

-- Twelve monthly targets of one account (or indicator) of a goal: 1 and 2 write the row, 3 removes it.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_DETALLE_METASMONITOREO $$
CREATE PROCEDURE SP_MANTENEDOR_DETALLE_METASMONITOREO(IN p_Id_MetasMonitoreo INT, IN p_Id_Cuenta VARCHAR(50),
  IN p_Enero DOUBLE, IN p_Febrero DOUBLE, IN p_Marzo DOUBLE, IN p_Abril DOUBLE, IN p_Mayo DOUBLE, IN p_Junio DOUBLE,
  IN p_Julio DOUBLE, IN p_Agosto DOUBLE, IN p_Septiembre DOUBLE, IN p_Octubre DOUBLE, IN p_Noviembre DOUBLE,
  IN p_Diciembre DOUBLE, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_MetasMonitoreo WHERE Id_MetasMonitoreo = p_Id_MetasMonitoreo AND Id_Cuenta = p_Id_Cuenta;
  ELSE
    INSERT INTO Detalle_MetasMonitoreo (Id_MetasMonitoreo, Id_Cuenta, Enero, Febrero, Marzo, Abril, Mayo, Junio, Julio,
      Agosto, Septiembre, Octubre, Noviembre, Diciembre)
      VALUES (p_Id_MetasMonitoreo, p_Id_Cuenta, p_Enero, p_Febrero, p_Marzo, p_Abril, p_Mayo, p_Junio, p_Julio,
      p_Agosto, p_Septiembre, p_Octubre, p_Noviembre, p_Diciembre)
      ON DUPLICATE KEY UPDATE Enero = p_Enero, Febrero = p_Febrero, Marzo = p_Marzo, Abril = p_Abril, Mayo = p_Mayo,
      Junio = p_Junio, Julio = p_Julio, Agosto = p_Agosto, Septiembre = p_Septiembre, Octubre = p_Octubre,
      Noviembre = p_Noviembre, Diciembre = p_Diciembre;
  END IF;
END $$

DROP PROCEDURE IF EXISTS SP_MANTENEDOR_DETALLE_METASIndicador $$
CREATE PROCEDURE SP_MANTENEDOR_DETALLE_METASIndicador(IN p_Id_MetasIndicador INT, IN p_Id_Indicador VARCHAR(50),
  IN p_Enero DOUBLE, IN p_Febrero DOUBLE, IN p_Marzo DOUBLE, IN p_Abril DOUBLE, IN p_Mayo DOUBLE, IN p_Junio DOUBLE,
  IN p_Julio DOUBLE, IN p_Agosto DOUBLE, IN p_Septiembre DOUBLE, IN p_Octubre DOUBLE, IN p_Noviembre DOUBLE,
  IN p_Diciembre DOUBLE, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 3 THEN
    DELETE FROM Detalle_MetasIndicador WHERE Id_MetasIndicador = p_Id_MetasIndicador AND Id_Indicador = p_Id_Indicador;
  ELSE
    INSERT INTO Detalle_MetasIndicador (Id_MetasIndicador, Id_Indicador, Enero, Febrero, Marzo, Abril, Mayo, Junio,
      Julio, Agosto, Septiembre, Octubre, Noviembre, Diciembre)
      VALUES (p_Id_MetasIndicador, p_Id_Indicador, p_Enero, p_Febrero, p_Marzo, p_Abril, p_Mayo, p_Junio, p_Julio,
      p_Agosto, p_Septiembre, p_Octubre, p_Noviembre, p_Diciembre)
      ON DUPLICATE KEY UPDATE Enero = p_Enero, Febrero = p_Febrero, Marzo = p_Marzo, Abril = p_Abril, Mayo = p_Mayo,
      Junio = p_Junio, Julio = p_Julio, Agosto = p_Agosto, Septiembre = p_Septiembre, Octubre = p_Octubre,
      Noviembre = p_Noviembre, Diciembre = p_Diciembre;
  END IF;
END $$

-- ---------------------------------------------------------------- sessions
-- Sesion_UsuarioCD.Listado_Usuarios_en_Linea calls it with (0, Id_Pais, 0): code 0 lists the
-- open sessions of the country (Fecha dd-mm-yyyy, Hora hh:mm:ss). No other code is called.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_SESION_USUARIO $$
CREATE PROCEDURE SP_MANTENEDOR_SESION_USUARIO(IN p_Id_Usuario INT, IN p_Id_Pais INT, IN p_TipoMantencion INT)
BEGIN
  IF p_TipoMantencion = 0 THEN
    SELECT S.Id_Usuario, U.Login, U.Nombre, DATE_FORMAT(S.Fecha, '%d-%m-%Y') AS Fecha,
      DATE_FORMAT(S.Fecha, '%H:%i:%s') AS Hora, IFNULL(I.Descripcion, '') AS Institucion, U.Id_Institucion
      FROM Sesion_Usuario S
      JOIN Usuario U ON U.Id_Usuario = S.Id_Usuario AND U.Id_Pais = S.Id_Pais
      LEFT JOIN Institucion I ON I.Id_Institucion = U.Id_Institucion AND I.Id_Pais = U.Id_Pais
      WHERE S.Id_Pais = p_Id_Pais AND (p_Id_Usuario = 0 OR S.Id_Usuario = p_Id_Usuario)
      ORDER BY U.Login;
  END IF;
END $$

-- ---------------------------------------------------------------- fund indicators
-- UI/AdmIndicadores_Fondo.5.vb: code, name, Tipo, TipoRango, five range blocks (use flag,
-- description, four comparison/value pairs joined by three logical operators; values as text
-- numbers), template, country, the indicator selected in the tree, Orden (text) and Nuevo.
-- Nivel1..Nivel4 give each indicator's position at each depth (Nivel) of the tree, and Orden holds
-- the number of positions among its siblings (the order list of the form).
-- Nuevo 1: the new indicator is placed last under the selected one (at the root when none).
-- Nuevo 0: the indicator is updated and moved to position Orden among its siblings, the siblings
-- between the old and the new position (with their subtrees) shifting one place.
DROP PROCEDURE IF EXISTS SP_GRABA_INDICADOR_BASE_FONDO $$
CREATE PROCEDURE SP_GRABA_INDICADOR_BASE_FONDO(IN p_Id_Indicador VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Tipo INT, IN p_TipoRango INT,
  IN p_R0_Usar INT, IN p_R0_Descripcion VARCHAR(255), IN p_R0_Opcomparacion1 INT, IN p_R0_Valor1 VARCHAR(50),
  IN p_R0_Oplogico1 INT, IN p_R0_Opcomparacion2 INT, IN p_R0_Valor2 VARCHAR(50), IN p_R0_Oplogico2 INT,
  IN p_R0_Opcomparacion3 INT, IN p_R0_Valor3 VARCHAR(50), IN p_R0_Oplogico3 INT, IN p_R0_Opcomparacion4 INT,
  IN p_R0_Valor4 VARCHAR(50),
  IN p_R1_Usar INT, IN p_R1_Descripcion VARCHAR(255), IN p_R1_Opcomparacion1 INT, IN p_R1_Valor1 VARCHAR(50),
  IN p_R1_Oplogico1 INT, IN p_R1_Opcomparacion2 INT, IN p_R1_Valor2 VARCHAR(50), IN p_R1_Oplogico2 INT,
  IN p_R1_Opcomparacion3 INT, IN p_R1_Valor3 VARCHAR(50), IN p_R1_Oplogico3 INT, IN p_R1_Opcomparacion4 INT,
  IN p_R1_Valor4 VARCHAR(50),
  IN p_R2_Usar INT, IN p_R2_Descripcion VARCHAR(255), IN p_R2_Opcomparacion1 INT, IN p_R2_Valor1 VARCHAR(50),
  IN p_R2_Oplogico1 INT, IN p_R2_Opcomparacion2 INT, IN p_R2_Valor2 VARCHAR(50), IN p_R2_Oplogico2 INT,
  IN p_R2_Opcomparacion3 INT, IN p_R2_Valor3 VARCHAR(50), IN p_R2_Oplogico3 INT, IN p_R2_Opcomparacion4 INT,
  IN p_R2_Valor4 VARCHAR(50),
  IN p_R3_Usar INT, IN p_R3_Descripcion VARCHAR(255), IN p_R3_Opcomparacion1 INT, IN p_R3_Valor1 VARCHAR(50),
  IN p_R3_Oplogico1 INT, IN p_R3_Opcomparacion2 INT, IN p_R3_Valor2 VARCHAR(50), IN p_R3_Oplogico2 INT,
  IN p_R3_Opcomparacion3 INT, IN p_R3_Valor3 VARCHAR(50), IN p_R3_Oplogico3 INT, IN p_R3_Opcomparacion4 INT,
  IN p_R3_Valor4 VARCHAR(50),
  IN p_R4_Usar INT, IN p_R4_Descripcion VARCHAR(255), IN p_R4_Opcomparacion1 INT, IN p_R4_Valor1 VARCHAR(50),
  IN p_R4_Oplogico1 INT, IN p_R4_Opcomparacion2 INT, IN p_R4_Valor2 VARCHAR(50), IN p_R4_Oplogico2 INT,
  IN p_R4_Opcomparacion3 INT, IN p_R4_Valor3 VARCHAR(50), IN p_R4_Oplogico3 INT, IN p_R4_Opcomparacion4 INT,
  IN p_R4_Valor4 VARCHAR(50),
  IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_Id_Indicador_Arbol VARCHAR(50), IN p_Orden VARCHAR(10), IN p_Nuevo INT)
BEGIN
  DECLARE v_Nivel, v_N1, v_N2, v_N3, v_N4, v_Viejo, v_Nuevo, v_Total INT DEFAULT 0;
  IF p_Nuevo = 1 THEN
    -- The parent's place; the new indicator goes one level below it, after its last child.
    SELECT Nivel, Nivel1, Nivel2, Nivel3, Nivel4 INTO v_Nivel, v_N1, v_N2, v_N3, v_N4 FROM Indicador_Fondo
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Id_Indicador_Arbol LIMIT 1;
    SET v_Nivel = LEAST(v_Nivel + 1, 4);
    SELECT IFNULL(MAX(ELT(v_Nivel, Nivel1, Nivel2, Nivel3, Nivel4)), 0) + 1 INTO v_Nuevo FROM Indicador_Fondo
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Nivel = v_Nivel
      AND (v_Nivel < 2 OR Nivel1 = v_N1) AND (v_Nivel < 3 OR Nivel2 = v_N2) AND (v_Nivel < 4 OR Nivel3 = v_N3);
    INSERT INTO Indicador_Fondo (Id_Pais, Id_Plantilla, Id_Indicador, Nivel, Nivel1, Nivel2, Nivel3, Nivel4)
      VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Indicador, v_Nivel, IF(v_Nivel = 1, v_Nuevo, v_N1),
      IF(v_Nivel = 2, v_Nuevo, IF(v_Nivel > 2, v_N2, 0)), IF(v_Nivel = 3, v_Nuevo, IF(v_Nivel > 3, v_N3, 0)),
      IF(v_Nivel = 4, v_Nuevo, 0));
  ELSE
    SELECT Nivel, Nivel1, Nivel2, Nivel3, Nivel4 INTO v_Nivel, v_N1, v_N2, v_N3, v_N4 FROM Indicador_Fondo
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Id_Indicador LIMIT 1;
    SET v_Viejo = ELT(v_Nivel, v_N1, v_N2, v_N3, v_N4);
    SELECT COUNT(*) INTO v_Total FROM Indicador_Fondo
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Nivel = v_Nivel
      AND (v_Nivel < 2 OR Nivel1 = v_N1) AND (v_Nivel < 3 OR Nivel2 = v_N2) AND (v_Nivel < 4 OR Nivel3 = v_N3);
    SET v_Nuevo = GREATEST(1, LEAST(v_Total, CAST(p_Orden AS SIGNED)));
    IF v_Viejo IS NOT NULL AND v_Nuevo <> v_Viejo THEN
      UPDATE Indicador_Fondo SET
        Nivel1 = IF(v_Nivel = 1, CASE WHEN Nivel1 = v_Viejo THEN v_Nuevo
                                      WHEN v_Nuevo < v_Viejo AND Nivel1 >= v_Nuevo AND Nivel1 < v_Viejo THEN Nivel1 + 1
                                      WHEN v_Nuevo > v_Viejo AND Nivel1 > v_Viejo AND Nivel1 <= v_Nuevo THEN Nivel1 - 1
                                      ELSE Nivel1 END, Nivel1),
        Nivel2 = IF(v_Nivel = 2, CASE WHEN Nivel2 = v_Viejo THEN v_Nuevo
                                      WHEN v_Nuevo < v_Viejo AND Nivel2 >= v_Nuevo AND Nivel2 < v_Viejo THEN Nivel2 + 1
                                      WHEN v_Nuevo > v_Viejo AND Nivel2 > v_Viejo AND Nivel2 <= v_Nuevo THEN Nivel2 - 1
                                      ELSE Nivel2 END, Nivel2),
        Nivel3 = IF(v_Nivel = 3, CASE WHEN Nivel3 = v_Viejo THEN v_Nuevo
                                      WHEN v_Nuevo < v_Viejo AND Nivel3 >= v_Nuevo AND Nivel3 < v_Viejo THEN Nivel3 + 1
                                      WHEN v_Nuevo > v_Viejo AND Nivel3 > v_Viejo AND Nivel3 <= v_Nuevo THEN Nivel3 - 1
                                      ELSE Nivel3 END, Nivel3),
        Nivel4 = IF(v_Nivel = 4, CASE WHEN Nivel4 = v_Viejo THEN v_Nuevo
                                      WHEN v_Nuevo < v_Viejo AND Nivel4 >= v_Nuevo AND Nivel4 < v_Viejo THEN Nivel4 + 1
                                      WHEN v_Nuevo > v_Viejo AND Nivel4 > v_Viejo AND Nivel4 <= v_Nuevo THEN Nivel4 - 1
                                      ELSE Nivel4 END, Nivel4)
        WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Nivel >= v_Nivel
        AND (v_Nivel < 2 OR Nivel1 = v_N1) AND (v_Nivel < 3 OR Nivel2 = v_N2) AND (v_Nivel < 4 OR Nivel3 = v_N3);
    END IF;
  END IF;
  -- Every sibling group at this depth under the same parent gets its number of positions.
  SELECT COUNT(*) INTO v_Total FROM Indicador_Fondo
    WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Nivel = v_Nivel
    AND (v_Nivel < 2 OR Nivel1 = v_N1) AND (v_Nivel < 3 OR Nivel2 = v_N2) AND (v_Nivel < 4 OR Nivel3 = v_N3);
  UPDATE Indicador_Fondo SET Orden = v_Total
    WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Nivel = v_Nivel
    AND (v_Nivel < 2 OR Nivel1 = v_N1) AND (v_Nivel < 3 OR Nivel2 = v_N2) AND (v_Nivel < 4 OR Nivel3 = v_N3);
  UPDATE Indicador_Fondo SET Descripcion = p_Descripcion, Tipo = p_Tipo, TipoRango = p_TipoRango,
    R0_Usar = p_R0_Usar, R0_Descripcion = p_R0_Descripcion, R0_Opcomparacion1 = p_R0_Opcomparacion1,
    R0_Valor1 = CAST(p_R0_Valor1 AS DOUBLE), R0_Oplogico1 = p_R0_Oplogico1, R0_Opcomparacion2 = p_R0_Opcomparacion2,
    R0_Valor2 = CAST(p_R0_Valor2 AS DOUBLE), R0_Oplogico2 = p_R0_Oplogico2, R0_Opcomparacion3 = p_R0_Opcomparacion3,
    R0_Valor3 = CAST(p_R0_Valor3 AS DOUBLE), R0_Oplogico3 = p_R0_Oplogico3, R0_Opcomparacion4 = p_R0_Opcomparacion4,
    R0_Valor4 = CAST(p_R0_Valor4 AS DOUBLE),
    R1_Usar = p_R1_Usar, R1_Descripcion = p_R1_Descripcion, R1_Opcomparacion1 = p_R1_Opcomparacion1,
    R1_Valor1 = CAST(p_R1_Valor1 AS DOUBLE), R1_Oplogico1 = p_R1_Oplogico1, R1_Opcomparacion2 = p_R1_Opcomparacion2,
    R1_Valor2 = CAST(p_R1_Valor2 AS DOUBLE), R1_Oplogico2 = p_R1_Oplogico2, R1_Opcomparacion3 = p_R1_Opcomparacion3,
    R1_Valor3 = CAST(p_R1_Valor3 AS DOUBLE), R1_Oplogico3 = p_R1_Oplogico3, R1_Opcomparacion4 = p_R1_Opcomparacion4,
    R1_Valor4 = CAST(p_R1_Valor4 AS DOUBLE),
    R2_Usar = p_R2_Usar, R2_Descripcion = p_R2_Descripcion, R2_Opcomparacion1 = p_R2_Opcomparacion1,
    R2_Valor1 = CAST(p_R2_Valor1 AS DOUBLE), R2_Oplogico1 = p_R2_Oplogico1, R2_Opcomparacion2 = p_R2_Opcomparacion2,
    R2_Valor2 = CAST(p_R2_Valor2 AS DOUBLE), R2_Oplogico2 = p_R2_Oplogico2, R2_Opcomparacion3 = p_R2_Opcomparacion3,
    R2_Valor3 = CAST(p_R2_Valor3 AS DOUBLE), R2_Oplogico3 = p_R2_Oplogico3, R2_Opcomparacion4 = p_R2_Opcomparacion4,
    R2_Valor4 = CAST(p_R2_Valor4 AS DOUBLE),
    R3_Usar = p_R3_Usar, R3_Descripcion = p_R3_Descripcion, R3_Opcomparacion1 = p_R3_Opcomparacion1,
    R3_Valor1 = CAST(p_R3_Valor1 AS DOUBLE), R3_Oplogico1 = p_R3_Oplogico1, R3_Opcomparacion2 = p_R3_Opcomparacion2,
    R3_Valor2 = CAST(p_R3_Valor2 AS DOUBLE), R3_Oplogico2 = p_R3_Oplogico2, R3_Opcomparacion3 = p_R3_Opcomparacion3,
    R3_Valor3 = CAST(p_R3_Valor3 AS DOUBLE), R3_Oplogico3 = p_R3_Oplogico3, R3_Opcomparacion4 = p_R3_Opcomparacion4,
    R3_Valor4 = CAST(p_R3_Valor4 AS DOUBLE),
    R4_Usar = p_R4_Usar, R4_Descripcion = p_R4_Descripcion, R4_Opcomparacion1 = p_R4_Opcomparacion1,
    R4_Valor1 = CAST(p_R4_Valor1 AS DOUBLE), R4_Oplogico1 = p_R4_Oplogico1, R4_Opcomparacion2 = p_R4_Opcomparacion2,
    R4_Valor2 = CAST(p_R4_Valor2 AS DOUBLE), R4_Oplogico2 = p_R4_Oplogico2, R4_Opcomparacion3 = p_R4_Opcomparacion3,
    R4_Valor3 = CAST(p_R4_Valor3 AS DOUBLE), R4_Oplogico3 = p_R4_Oplogico3, R4_Opcomparacion4 = p_R4_Opcomparacion4,
    R4_Valor4 = CAST(p_R4_Valor4 AS DOUBLE)
    WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Id_Indicador;
END $$

DELIMITER ;
