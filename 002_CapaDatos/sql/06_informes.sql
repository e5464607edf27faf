-- Procedures of the AlertaTemprana database for templates, report tables, cube files, Word
-- bookmarks, goals, expectations and user sessions, for MariaDB (load with the mysql client).
-- Each procedure takes its IN parameters in the order its CapaDatos caller writes the arguments
-- and returns the columns that caller reads, none of them NULL unless the caller allows it.
-- Lists of ids or codes arrive as one text, each item followed by a comma ("120,121,").
-- Helpers of 04_mantenedores.sql (FN_MANT_FECHA) and 05_evaluacion.sql (FN_EVAL_VALOR, FN_EVAL_MES,
-- FN_EVAL_VISIBLE, SP_EVAL_FORMULA) are used here.
SET NAMES utf8mb4;

DELIMITER $$

-- ---------------------------------------------------------------- helpers
-- The name of a code of a template (indicator, account, variable of any kind), '' when unknown.
DROP FUNCTION IF EXISTS FN_INF_DESCRIPCION $$
CREATE FUNCTION FN_INF_DESCRIPCION(p_Id_Pais INT, p_Id_Plantilla INT, p_Codigo VARCHAR(50)) RETURNS VARCHAR(255)
  READS SQL DATA
BEGIN
  RETURN COALESCE(
    (SELECT Descripcion FROM Indicador WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Indicador = p_Codigo),
    (SELECT Descripcion FROM Cuenta WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Cuenta = p_Codigo),
    (SELECT Descripcion FROM Variable WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable = p_Codigo),
    (SELECT Descripcion FROM VarTemp WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarTemp = p_Codigo),
    (SELECT Descripcion FROM Variable_Global
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Variable_Global = p_Codigo),
    (SELECT Descripcion FROM VarPeriodo_Anterior
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPeriodo_Anterior = p_Codigo),
    (SELECT Descripcion FROM VarAcumulado_Cuenta
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_Cuenta = p_Codigo),
    (SELECT Descripcion FROM VarAcumulado_Variable
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_Variable = p_Codigo),
    (SELECT Descripcion FROM VarAcumulado_VarTemp
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_VarTemp = p_Codigo),
    (SELECT Descripcion FROM VarPromedio_Cuenta
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_Cuenta = p_Codigo),
    (SELECT Descripcion FROM VarPromedio_Variable
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_Variable = p_Codigo),
    (SELECT Descripcion FROM VarPromedio_VarTemp
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarPromedio_VarTemp = p_Codigo),
    '');
END $$

-- The value of a code of the given kind (1 indicator, 2 account, 3 variable, 4 temporary variable;
-- any other: whichever holds it) in an evaluation, NULL when it holds none.
DROP FUNCTION IF EXISTS FN_INF_DATO $$
CREATE FUNCTION FN_INF_DATO(p_Id_Evaluacion BIGINT, p_Tipo INT, p_Codigo VARCHAR(50)) RETURNS DOUBLE READS SQL DATA
  RETURN CASE p_Tipo
    WHEN 1 THEN (SELECT Valor FROM Detalle_Evaluacion_Indicador WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Indicador = p_Codigo)
    WHEN 2 THEN (SELECT Valor FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Cuenta = p_Codigo)
    WHEN 3 THEN (SELECT Valor FROM Detalle_Evaluacion_Variable WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Variable = p_Codigo)
    WHEN 4 THEN (SELECT Valor FROM Detalle_Evaluacion_VarTemp WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_VarTemp = p_Codigo)
    ELSE FN_EVAL_VALOR(p_Id_Evaluacion, p_Codigo) END $$

-- A number as a cube file holds it: a dot for decimals, at most six of them, no trailing zeros.
DROP FUNCTION IF EXISTS FN_INF_NUMERO $$
CREATE FUNCTION FN_INF_NUMERO(p_Valor DOUBLE) RETURNS VARCHAR(60) DETERMINISTIC
  RETURN TRIM(TRAILING '.' FROM TRIM(TRAILING '0' FROM CAST(CAST(COALESCE(p_Valor, 0) AS DECIMAL(38, 6)) AS CHAR))) $$

-- ---------------------------------------------------------------- templates
-- Copies a template under a new Id_Plantilla ("Copia de ...", not current): its accounts,
-- variables of every kind with the global variables' values, answers, indicators with their
-- weights, rating weights, fund indicators, parameters, volatility, Z-score, statement scheme,
-- indicator-goal scheme, cube with its lines, dynamic reports with their lines and bookmarks.
-- Nothing is done for a template that doesn't exist.
DROP PROCEDURE IF EXISTS SP_DUPLICA_PLANTILLA $$
CREATE PROCEDURE SP_DUPLICA_PLANTILLA(IN p_Id_Plantilla INT, IN p_Id_Usuario INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Nueva, v_Viejo, v_Nuevo INT;
  DECLARE v_Fin INT DEFAULT 0;
  DECLARE v_Tabla VARCHAR(64);
  DECLARE v_Tablas VARCHAR(1000) DEFAULT CONCAT('Cuenta,Variable,VarTemp,Variable_Global,Detalle_Variable_Global,',
    'VarPeriodo_Anterior,VarAcumulado_Cuenta,VarAcumulado_Variable,VarAcumulado_VarTemp,VarPromedio_Cuenta,',
    'VarPromedio_Variable,VarPromedio_VarTemp,Respuesta,Indicador,Ponderacion_Indicador,Ponderacion_Calificacion,',
    'Indicador_Fondo,Parametro,Volatilidad,Zscore,Esquema_MetasIndicador,Marcador');
  DECLARE c_Cubos CURSOR FOR SELECT Id_Cubo FROM Cubo
    WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla ORDER BY Id_Cubo;
  DECLARE c_Informes CURSOR FOR SELECT Id_Informe_Dinamico FROM Informe_Dinamico
    WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla ORDER BY Id_Informe_Dinamico;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_Fin = 1;
  IF EXISTS (SELECT 1 FROM Plantilla WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla) THEN
    INSERT INTO Plantilla (Id_Pais, Descripcion, Fecha_Creacion, Fecha_Modificacion, Creado_Usuario,
      Modificado_Usuario, Plantilla_Vigente, Id_Tipo_Cuadratura)
      SELECT Id_Pais, '', NOW(), NOW(), p_Id_Usuario, p_Id_Usuario, 0, Id_Tipo_Cuadratura
      FROM Plantilla WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla;
    SET v_Nueva = LAST_INSERT_ID();

    -- Tables keyed by (Id_Pais, Id_Plantilla, code): their rows with the new template id.
    WHILE v_Tablas <> '' DO
      SET v_Tabla = SUBSTRING_INDEX(v_Tablas, ',', 1), v_Tablas = SUBSTRING(v_Tablas, CHAR_LENGTH(v_Tabla) + 2);
      DROP TEMPORARY TABLE IF EXISTS Tmp_Inf_Copia;
      SET @inf_sql = CONCAT('CREATE TEMPORARY TABLE Tmp_Inf_Copia AS SELECT * FROM ', v_Tabla,
        ' WHERE Id_Pais = ? AND Id_Plantilla = ?');
      PREPARE st_copia FROM @inf_sql;
      EXECUTE st_copia USING p_Id_Pais, p_Id_Plantilla;
      UPDATE Tmp_Inf_Copia SET Id_Plantilla = v_Nueva;
      SET @inf_sql = CONCAT('INSERT INTO ', v_Tabla, ' SELECT * FROM Tmp_Inf_Copia');
      PREPARE st_copia FROM @inf_sql;
      EXECUTE st_copia;
    END WHILE;
    DEALLOCATE PREPARE st_copia;
    DROP TEMPORARY TABLE Tmp_Inf_Copia;

    -- Tables with their own ids: new ids in the same order.
    INSERT INTO Esquema (Id_Pais, Id_Plantilla, Id_Tipo_Esquema, Descripcion, Id_Codigo, Suma, Orden)
      SELECT Id_Pais, v_Nueva, Id_Tipo_Esquema, Descripcion, Id_Codigo, Suma, Orden FROM Esquema
      WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla ORDER BY Id_Esquema;
    OPEN c_Cubos;
    cubos: LOOP
      FETCH c_Cubos INTO v_Viejo;
      IF v_Fin = 1 THEN LEAVE cubos; END IF;
      INSERT INTO Cubo (Id_Pais, Id_Plantilla, Cabecera, Separador)
        SELECT Id_Pais, v_Nueva, Cabecera, Separador FROM Cubo WHERE Id_Cubo = v_Viejo;
      SET v_Nuevo = LAST_INSERT_ID();
      INSERT INTO Detalle_Cubo (Id_Cubo, Id_Codigo_Origen, Acronimo)
        SELECT v_Nuevo, Id_Codigo_Origen, Acronimo FROM Detalle_Cubo WHERE Id_Cubo = v_Viejo ORDER BY Id_Detalle_Cubo;
    END LOOP;
    CLOSE c_Cubos;
    SET v_Fin = 0;
    OPEN c_Informes;
    informes: LOOP
      FETCH c_Informes INTO v_Viejo;
      IF v_Fin = 1 THEN LEAVE informes; END IF;
      INSERT INTO Informe_Dinamico (Id_Pais, Id_Plantilla, Descripcion, Estado)
        SELECT Id_Pais, v_Nueva, Descripcion, Estado FROM Informe_Dinamico WHERE Id_Informe_Dinamico = v_Viejo;
      SET v_Nuevo = LAST_INSERT_ID();
      INSERT INTO Detalle_Informe_Dinamico (Id_Informe_Dinamico, Texto, Grupo, Codigo, Orden)
        SELECT v_Nuevo, Texto, Grupo, Codigo, Orden FROM Detalle_Informe_Dinamico
        WHERE Id_Informe_Dinamico = v_Viejo ORDER BY Id_Detalle_Informe_Dinamico;
    END LOOP;
    CLOSE c_Informes;
    -- The name last, so that the count the caller receives is that of the new template row.
    UPDATE Plantilla N JOIN Plantilla O ON O.Id_Pais = N.Id_Pais AND O.Id_Plantilla = p_Id_Plantilla
      SET N.Descripcion = LEFT(CONCAT('Copia de ', O.Descripcion), 255)
      WHERE N.Id_Pais = p_Id_Pais AND N.Id_Plantilla = v_Nueva;
  END IF;
END $$

-- ---------------------------------------------------------------- report tables of the user
-- Ranking of institutions at one month (Fecha_contable in any form FN_MANT_FECHA reads) on up to
-- five indicators (an empty slot counts as 0): each institution's latest evaluation of that
-- month on the template, among Instituciones ("5,12,13,"; empty: all) that the user sees. Rows
-- are ordered by Ind1, then Ind2 ... each downwards when its Ord starts with D (DESC), else
-- upwards, and numbered 1.. in Id_Num. Mejores / Peores above 0 keep only the first Mejores and
-- the last Peores rows. The user's earlier rows are replaced.
DROP PROCEDURE IF EXISTS SP_CARGA_TABLA_INFORME_RANKING $$
CREATE PROCEDURE SP_CARGA_TABLA_INFORME_RANKING(IN p_Id_Usuario INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT,
  IN p_Fecha_contable VARCHAR(40), IN p_Instituciones TEXT, IN p_Ind1 VARCHAR(50), IN p_Ind2 VARCHAR(50),
  IN p_Ind3 VARCHAR(50), IN p_Ind4 VARCHAR(50), IN p_Ind5 VARCHAR(50), IN p_Ord1 VARCHAR(10), IN p_Ord2 VARCHAR(10),
  IN p_Ord3 VARCHAR(10), IN p_Ord4 VARCHAR(10), IN p_Ord5 VARCHAR(10), IN p_Mejores INT, IN p_Peores INT)
BEGIN
  DECLARE v_Fecha DATETIME DEFAULT FN_MANT_FECHA(p_Fecha_contable);
  DECLARE v_Lista TEXT DEFAULT REPLACE(p_Instituciones, ' ', '');
  DECLARE v_Total INT;
  DECLARE s1 INT DEFAULT IF(UPPER(LEFT(TRIM(p_Ord1), 1)) = 'D', -1, 1);
  DECLARE s2 INT DEFAULT IF(UPPER(LEFT(TRIM(p_Ord2), 1)) = 'D', -1, 1);
  DECLARE s3 INT DEFAULT IF(UPPER(LEFT(TRIM(p_Ord3), 1)) = 'D', -1, 1);
  DECLARE s4 INT DEFAULT IF(UPPER(LEFT(TRIM(p_Ord4), 1)) = 'D', -1, 1);
  DECLARE s5 INT DEFAULT IF(UPPER(LEFT(TRIM(p_Ord5), 1)) = 'D', -1, 1);
  DELETE FROM Informe_Ranking WHERE Id_Pais = p_Id_Pais AND Id_Usuario = p_Id_Usuario;
  INSERT INTO Informe_Ranking (Id_Pais, Id_Plantilla, Id_Usuario, Id_Num, Institucion, Fecha_Contable,
    Ind1, Ind2, Ind3, Ind4, Ind5, Id_Ind1, Id_Ind2, Id_Ind3, Id_Ind4, Id_Ind5, Ord1, Ord2, Ord3, Ord4, Ord5)
    SELECT p_Id_Pais, p_Id_Plantilla, p_Id_Usuario,
           ROW_NUMBER() OVER (ORDER BY s1 * R.V1, s2 * R.V2, s3 * R.V3, s4 * R.V4, s5 * R.V5, R.Descripcion, R.Id_Institucion),
           R.Id_Institucion, DATE_FORMAT(R.Fecha_Contable, '%d-%m-%Y'), R.V1, R.V2, R.V3, R.V4, R.V5,
           p_Ind1, p_Ind2, p_Ind3, p_Ind4, p_Ind5, p_Ord1, p_Ord2, p_Ord3, p_Ord4, p_Ord5
      FROM (SELECT E.Id_Institucion, I.Descripcion, E.Fecha_Contable,
                   COALESCE(FN_EVAL_VALOR(E.Id_Evaluacion, p_Ind1), 0) AS V1, COALESCE(FN_EVAL_VALOR(E.Id_Evaluacion, p_Ind2), 0) AS V2,
                   COALESCE(FN_EVAL_VALOR(E.Id_Evaluacion, p_Ind3), 0) AS V3, COALESCE(FN_EVAL_VALOR(E.Id_Evaluacion, p_Ind4), 0) AS V4,
                   COALESCE(FN_EVAL_VALOR(E.Id_Evaluacion, p_Ind5), 0) AS V5
              FROM Evaluacion E
              JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
             WHERE E.Id_Pais = p_Id_Pais AND E.Id_Plantilla = p_Id_Plantilla
               AND YEAR(E.Fecha_Contable) = YEAR(v_Fecha) AND MONTH(E.Fecha_Contable) = MONTH(v_Fecha)
               AND (v_Lista = '' OR FIND_IN_SET(E.Id_Institucion, v_Lista) > 0)
               AND FN_EVAL_VISIBLE(p_Id_Usuario, p_Id_Pais, E.Id_Institucion)
               AND E.Id_Evaluacion = (SELECT MAX(X.Id_Evaluacion) FROM Evaluacion X
                                       WHERE X.Id_Pais = E.Id_Pais AND X.Id_Plantilla = E.Id_Plantilla
                                         AND X.Id_Institucion = E.Id_Institucion
                                         AND YEAR(X.Fecha_Contable) = YEAR(v_Fecha)
                                         AND MONTH(X.Fecha_Contable) = MONTH(v_Fecha))) R;
  SET v_Total = ROW_COUNT();
  IF p_Mejores > 0 OR p_Peores > 0 THEN
    DELETE FROM Informe_Ranking WHERE Id_Pais = p_Id_Pais AND Id_Usuario = p_Id_Usuario
      AND Id_Num > p_Mejores AND Id_Num <= v_Total - p_Peores;
  END IF;
END $$

-- The value of each code of Codigos ("code,code,") in each evaluation of Id_Evaluaciones
-- ("123,124,"), for the chart reports of (Id_Pais, Id_Usuario); Orden is the code's place in the
-- list. The user's earlier rows are replaced.
DROP PROCEDURE IF EXISTS SP_CARGA_TABLA_INFORME_EVALUACION_GRAFICOS $$
CREATE PROCEDURE SP_CARGA_TABLA_INFORME_EVALUACION_GRAFICOS(IN p_Id_Evaluaciones TEXT, IN p_Codigos TEXT,
  IN p_Id_Pais INT, IN p_Id_Usuario INT)
BEGIN
  DECLARE v_Evaluaciones TEXT DEFAULT REPLACE(p_Id_Evaluaciones, ' ', '');
  DECLARE v_Codigos TEXT DEFAULT REPLACE(p_Codigos, ' ', '');
  DECLARE v_N INT DEFAULT 1 + CHAR_LENGTH(v_Codigos) - CHAR_LENGTH(REPLACE(v_Codigos, ',', ''));
  DECLARE v_I INT DEFAULT 1;
  DECLARE v_Codigo VARCHAR(50);
  DELETE FROM Informe_Evaluacion_Graficos WHERE Id_Pais = p_Id_Pais AND Id_Usuario = p_Id_Usuario;
  WHILE v_I <= v_N DO
    SET v_Codigo = SUBSTRING_INDEX(SUBSTRING_INDEX(v_Codigos, ',', v_I), ',', -1);
    IF v_Codigo <> '' THEN
      INSERT INTO Informe_Evaluacion_Graficos (Id_Pais, Id_Usuario, Id_Evaluacion, Fecha_Contable, Institucion, Codigo,
        Descripcion, Valor, Orden)
        SELECT p_Id_Pais, p_Id_Usuario, E.Id_Evaluacion, E.Fecha_Contable, COALESCE(I.Descripcion, E.Descripcion),
               v_Codigo, FN_INF_DESCRIPCION(E.Id_Pais, E.Id_Plantilla, v_Codigo),
               COALESCE(FN_EVAL_VALOR(E.Id_Evaluacion, v_Codigo), 0), v_I
          FROM Evaluacion E
          LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
         WHERE E.Id_Pais = p_Id_Pais AND FIND_IN_SET(E.Id_Evaluacion, v_Evaluaciones) > 0;
    END IF;
    SET v_I = v_I + 1;
  END WHILE;
END $$

-- The rating of the evaluations listed in Parametros ("120,121,"): for each weight of
-- Ponderacion_Calificacion on the evaluation's template, its formula is evaluated (SP_EVAL_FORMULA)
-- over the evaluation's indicator values, each named by its code without hyphens, and Puntaje =
-- result * Porcentaje / 100 (0 when the formula has no value), so the rating of an evaluation is
-- the sum of its Puntaje. Valor is the weighted indicator's own value. The user's earlier rows
-- are replaced.
DROP PROCEDURE IF EXISTS SP_CARGA_TABLE_INFORME_CALIFICACION $$
CREATE PROCEDURE SP_CARGA_TABLE_INFORME_CALIFICACION(IN p_Parametros TEXT, IN p_Id_Usuario INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Lista TEXT DEFAULT REPLACE(p_Parametros, ' ', '');
  DECLARE v_Fin INT DEFAULT 0;
  DECLARE v_Id, v_Anterior BIGINT DEFAULT 0;
  DECLARE v_Indicador VARCHAR(50);
  DECLARE v_Formula VARCHAR(2000);
  DECLARE v_Nota DOUBLE;
  DECLARE c_Pesos CURSOR FOR
    SELECT E.Id_Evaluacion, P.Id_Indicador, P.Formula FROM Evaluacion E
      JOIN Ponderacion_Calificacion P ON P.Id_Pais = E.Id_Pais AND P.Id_Plantilla = E.Id_Plantilla
     WHERE E.Id_Pais = p_Id_Pais AND FIND_IN_SET(E.Id_Evaluacion, v_Lista) > 0
     ORDER BY E.Id_Evaluacion, P.Id_Indicador;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_Fin = 1;
  DELETE FROM Informe_Calificacion WHERE Id_Pais = p_Id_Pais AND Id_Usuario = p_Id_Usuario;
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_valores;
  CREATE TEMPORARY TABLE tmp_eval_valores (Codigo VARCHAR(50) NOT NULL PRIMARY KEY, Valor DOUBLE NULL);
  OPEN c_Pesos;
  pesos: LOOP
    FETCH c_Pesos INTO v_Id, v_Indicador, v_Formula;
    IF v_Fin = 1 THEN LEAVE pesos; END IF;
    IF v_Id <> v_Anterior THEN
      DELETE FROM tmp_eval_valores;
      INSERT IGNORE INTO tmp_eval_valores (Codigo, Valor)
        SELECT REPLACE(Id_Indicador, '-', ''), Valor FROM Detalle_Evaluacion_Indicador WHERE Id_Evaluacion = v_Id;
      SET v_Anterior = v_Id;
    END IF;
    CALL SP_EVAL_FORMULA(v_Formula, v_Nota);
    INSERT INTO Informe_Calificacion (Id_Pais, Id_Usuario, Id_Evaluacion, Institucion, Fecha_Contable, Id_Indicador,
      Descripcion, Valor, Formula, Porcentaje, Puntaje)
      SELECT p_Id_Pais, p_Id_Usuario, E.Id_Evaluacion, COALESCE(I.Descripcion, E.Descripcion), E.Fecha_Contable,
             P.Id_Indicador, COALESCE(N.Descripcion, ''), COALESCE(D.Valor, 0), P.Formula, P.Porcentaje,
             COALESCE(v_Nota, 0) * P.Porcentaje / 100
        FROM Evaluacion E
        JOIN Ponderacion_Calificacion P ON P.Id_Pais = E.Id_Pais AND P.Id_Plantilla = E.Id_Plantilla
         AND P.Id_Indicador = v_Indicador
        LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
        LEFT JOIN Indicador N ON N.Id_Pais = E.Id_Pais AND N.Id_Plantilla = E.Id_Plantilla AND N.Id_Indicador = P.Id_Indicador
        LEFT JOIN Detalle_Evaluacion_Indicador D ON D.Id_Evaluacion = E.Id_Evaluacion AND D.Id_Indicador = P.Id_Indicador
       WHERE E.Id_Evaluacion = v_Id;
  END LOOP;
  CLOSE c_Pesos;
END $$

-- For each listed evaluation of the template and each rating weight (Indicador_Informe), the
-- indicators that its formula names (the code without hyphens, as AdmInformeCalificacion writes
-- it) with their values in the evaluation.
DROP PROCEDURE IF EXISTS SP_LISTADO_INDICADORES_CALIFICACION $$
CREATE PROCEDURE SP_LISTADO_INDICADORES_CALIFICACION(IN p_Id_Evaluaciones TEXT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT E.Id_Evaluacion, D.Id_Indicador, D.Valor, P.Formula, P.Id_Indicador AS Indicador_Informe
    FROM Evaluacion E
    JOIN Ponderacion_Calificacion P ON P.Id_Pais = E.Id_Pais AND P.Id_Plantilla = E.Id_Plantilla
    JOIN Detalle_Evaluacion_Indicador D ON D.Id_Evaluacion = E.Id_Evaluacion
   WHERE E.Id_Pais = p_Id_Pais AND E.Id_Plantilla = p_Id_Plantilla
     AND FIND_IN_SET(E.Id_Evaluacion, REPLACE(p_Id_Evaluaciones, ' ', '')) > 0
     AND LOCATE(CONCAT(' ', REPLACE(D.Id_Indicador, '-', ''), ' '),
                CONCAT(' ', REGEXP_REPLACE(P.Formula, '[^A-Za-z0-9_]', ' '), ' ')) > 0
   ORDER BY E.Id_Evaluacion, P.Id_Indicador, D.Id_Indicador;
END $$

-- The evaluations of the template that the user sees, one line each: Fecha "Marzo 2014" (the
-- month shown in the list), Fecha_Contable dd-mm-yyyy, the institution (a consolidation, which
-- has none, by its description). Fecha is a day of the wanted month ("20140325") or "0" for every
-- month; Id_Tipo_Cooperativa and Id_Federacion 0 for all (a branch counts with its cooperative's
-- type; a federation belongs to itself).
DROP PROCEDURE IF EXISTS SP_LISTADO_INFORME_DISTINTAS_INSTITUCIONES $$
CREATE PROCEDURE SP_LISTADO_INFORME_DISTINTAS_INSTITUCIONES(IN p_Id_Usuario INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT,
  IN p_Fecha VARCHAR(40), IN p_Id_Tipo_Cooperativa INT, IN p_Id_Federacion INT)
BEGIN
  DECLARE v_Fecha DATETIME DEFAULT IF(TRIM(p_Fecha) IN ('', '0'), NULL, FN_MANT_FECHA(p_Fecha));
  SELECT CONCAT(FN_EVAL_MES(MONTH(E.Fecha_Contable)), ' ', YEAR(E.Fecha_Contable)) AS Fecha,
         DATE_FORMAT(E.Fecha_Contable, '%d-%m-%Y') AS Fecha_Contable, E.Id_Institucion,
         COALESCE(I.Descripcion, E.Descripcion) AS Descripcion, E.Id_Evaluacion
    FROM Evaluacion E
    LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
    LEFT JOIN Institucion C ON C.Id_Pais = I.Id_Pais AND C.Id_Institucion = I.Id_Cooperativa AND I.Id_Tipo_Institucion = 3
   WHERE E.Id_Pais = p_Id_Pais AND E.Id_Plantilla = p_Id_Plantilla
     AND (v_Fecha IS NULL OR (YEAR(E.Fecha_Contable) = YEAR(v_Fecha) AND MONTH(E.Fecha_Contable) = MONTH(v_Fecha)))
     AND (p_Id_Tipo_Cooperativa = 0 OR COALESCE(C.Id_Tipo_Cooperativa, I.Id_Tipo_Cooperativa) = p_Id_Tipo_Cooperativa)
     AND (p_Id_Federacion = 0 OR I.Id_Federacion = p_Id_Federacion OR I.Id_Institucion = p_Id_Federacion)
     AND FN_EVAL_VISIBLE(p_Id_Usuario, p_Id_Pais, E.Id_Institucion)
   ORDER BY E.Fecha_Contable DESC, Descripcion, E.Id_Evaluacion;
END $$

-- ---------------------------------------------------------------- cube files
-- The lines of one evaluation's cube file, in file order: the header of the template's cube
-- (Cubo.Cabecera), then one line per cube line (Detalle_Cubo, in id order) with the fields the
-- header names, joined by Cubo.Separador: IMF_ID the institution's auxiliary code (its id when it
-- has none), TIME_ID the accounting month yyyymm, CTA_ID the line's output code (Acronimo), VALOR
-- the value of its source code in the evaluation (0 when absent), TIME_CAPTURA the evaluation's
-- date yyyymmdd, ANALISTA the login of its user; other names stay empty. Every row carries the
-- file name (<IMF_ID>_<yyyymm>.txt) and the folder, the institution's federation. No rows when
-- the template has no cube.
DROP PROCEDURE IF EXISTS SP_GENERACION_ARCHIVO_CUBO $$
CREATE PROCEDURE SP_GENERACION_ARCHIVO_CUBO(IN p_Id_Evaluacion BIGINT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Id_Cubo INT DEFAULT (SELECT MIN(Id_Cubo) FROM Cubo WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla);
  DECLARE v_Cabecera VARCHAR(2000) DEFAULT COALESCE((SELECT Cabecera FROM Cubo WHERE Id_Cubo = v_Id_Cubo), '');
  DECLARE v_Separador VARCHAR(10) DEFAULT COALESCE((SELECT Separador FROM Cubo WHERE Id_Cubo = v_Id_Cubo), '');
  DECLARE v_Imf, v_Tiempo, v_Captura, v_Analista, v_Federacion VARCHAR(255);
  DECLARE v_N, v_I INT DEFAULT 1;
  DECLARE v_Campo VARCHAR(100);
  SELECT COALESCE(NULLIF(I.Codigo_Auxiliar, ''), CAST(E.Id_Institucion AS CHAR)), DATE_FORMAT(E.Fecha_Contable, '%Y%m'),
         DATE_FORMAT(E.Fecha_Evaluacion, '%Y%m%d'), COALESCE(U.Login, ''), COALESCE(F.Descripcion, '')
    INTO v_Imf, v_Tiempo, v_Captura, v_Analista, v_Federacion
    FROM Evaluacion E
    LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
    LEFT JOIN Institucion F ON F.Id_Pais = E.Id_Pais AND F.Id_Tipo_Institucion = 1
         AND F.Id_Institucion = IF(I.Id_Tipo_Institucion = 1, I.Id_Institucion, I.Id_Federacion)
    LEFT JOIN Usuario U ON U.Id_Usuario = E.Id_Usuario
   WHERE E.Id_Evaluacion = p_Id_Evaluacion AND E.Id_Pais = p_Id_Pais;
  DROP TEMPORARY TABLE IF EXISTS Tmp_Inf_Cubo;
  CREATE TEMPORARY TABLE Tmp_Inf_Cubo (Orden INT NOT NULL, Texto TEXT NOT NULL, Acronimo VARCHAR(100) NOT NULL,
    Valor VARCHAR(60) NOT NULL);
  IF v_Id_Cubo IS NOT NULL AND v_Imf IS NOT NULL THEN
    INSERT INTO Tmp_Inf_Cubo (Orden, Texto, Acronimo, Valor)
      SELECT Id_Detalle_Cubo, '', Acronimo, FN_INF_NUMERO(FN_EVAL_VALOR(p_Id_Evaluacion, Id_Codigo_Origen))
        FROM Detalle_Cubo WHERE Id_Cubo = v_Id_Cubo;
    IF v_Separador <> '' THEN
      SET v_N = 1 + (CHAR_LENGTH(v_Cabecera) - CHAR_LENGTH(REPLACE(v_Cabecera, v_Separador, ''))) / CHAR_LENGTH(v_Separador);
    END IF;
    WHILE v_I <= v_N DO
      SET v_Campo = UPPER(TRIM(IF(v_Separador = '', v_Cabecera,
        SUBSTRING_INDEX(SUBSTRING_INDEX(v_Cabecera, v_Separador, v_I), v_Separador, -1))));
      UPDATE Tmp_Inf_Cubo SET Texto = CONCAT(Texto, IF(v_I > 1, v_Separador, ''),
        CASE v_Campo WHEN 'IMF_ID' THEN v_Imf WHEN 'TIME_ID' THEN v_Tiempo WHEN 'CTA_ID' THEN Acronimo
          WHEN 'VALOR' THEN Valor WHEN 'TIME_CAPTURA' THEN v_Captura WHEN 'ANALISTA' THEN v_Analista ELSE '' END);
      SET v_I = v_I + 1;
    END WHILE;
    INSERT INTO Tmp_Inf_Cubo (Orden, Texto, Acronimo, Valor) VALUES (0, v_Cabecera, '', '');
  END IF;
  SELECT Texto, CONCAT(v_Imf, '_', v_Tiempo, '.txt') AS Nombre_Archivo, v_Federacion AS Nombre_Federacion
    FROM Tmp_Inf_Cubo ORDER BY Orden;
  DROP TEMPORARY TABLE Tmp_Inf_Cubo;
END $$

-- ---------------------------------------------------------------- Word bookmarks
-- The text of each bookmark of the user on the template, from its code (Id_Codigo) in the two
-- evaluations (Evaluacion2 0 when only one is chosen). The code is read as the data its kind
-- names (Id_Tipo_Marcador: 1 indicator, 2 account, 3 variable, 4 temporary variable). A bookmark
-- without messages shows the number: Texto 'NULL' and the value in the first evaluation in
-- Numerico, which the report formats. With messages, Msg1 when the value rose from the second
-- evaluation to the first, Msg2 when it stayed, Msg3 when it fell; with one evaluation, an
-- indicator's traffic light picks them: Msg1 good (4-5), Msg2 alert (2-3), Msg3 deficient (0-1).
-- Texto is '' when the values it needs are missing. Id_Institucion is not used: the
-- evaluations name their institution.
DROP PROCEDURE IF EXISTS SP_GENERA_MARCADORES $$
CREATE PROCEDURE SP_GENERA_MARCADORES(IN p_Id_Evaluacion1 BIGINT, IN p_Id_Evaluacion2 BIGINT, IN p_Id_Institucion INT,
  IN p_Id_Usuario INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT M.Id_Marcador,
         CASE WHEN CONCAT(M.Msg1, M.Msg2, M.Msg3) = '' THEN IF(M.V1 IS NULL, '', 'NULL')
              WHEN M.V1 IS NOT NULL AND M.V2 IS NOT NULL THEN
                CASE WHEN M.V1 > M.V2 THEN M.Msg1 WHEN M.V1 = M.V2 THEN M.Msg2 ELSE M.Msg3 END
              WHEN M.Id_Tipo_Marcador = 1 AND M.Luz >= 0 AND p_Id_Evaluacion2 = 0 THEN
                CASE WHEN M.Luz >= 4 THEN M.Msg1 WHEN M.Luz >= 2 THEN M.Msg2 ELSE M.Msg3 END
              ELSE '' END AS Texto,
         M.V1 AS Numerico
    FROM (SELECT Id_Marcador, Id_Tipo_Marcador, Msg1, Msg2, Msg3,
                 FN_INF_DATO(p_Id_Evaluacion1, Id_Tipo_Marcador, Id_Codigo) AS V1,
                 FN_INF_DATO(p_Id_Evaluacion2, Id_Tipo_Marcador, Id_Codigo) AS V2,
                 (SELECT EstadoSemaforo FROM Detalle_Evaluacion_Indicador
                   WHERE Id_Evaluacion = p_Id_Evaluacion1 AND Id_Indicador = Id_Codigo) AS Luz
            FROM Marcador
           WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Usuario = p_Id_Usuario) M
   ORDER BY M.Id_Marcador;
END $$

-- ---------------------------------------------------------------- goals
-- The automatic goals (Id_Tipo_Metas 2) of a year, whose December the user typed: each goal line
-- goes from its value in the institution's December evaluation of the year before to the
-- December goal in twelve equal steps, January to November being the first eleven. Without that
-- evaluation nothing changes. Only the update counts rows: the caller's count is that of the
-- lines written.
DROP PROCEDURE IF EXISTS SP_GENERA_METASMONITORE0 $$
CREATE PROCEDURE SP_GENERA_METASMONITORE0(IN p_Id_MetasMonitoreo INT)
BEGIN
  DECLARE v_Evaluacion BIGINT DEFAULT (
    SELECT MAX(E.Id_Evaluacion) FROM MetasMonitoreo M
      JOIN Evaluacion E ON E.Id_Pais = M.Id_Pais AND E.Id_Plantilla = M.Id_Plantilla AND E.Id_Institucion = M.Id_Institucion
       AND YEAR(E.Fecha_Contable) = M.`Año` - 1 AND MONTH(E.Fecha_Contable) = 12
     WHERE M.Id_MetasMonitoreo = p_Id_MetasMonitoreo AND M.Id_Tipo_Metas = 2);
  UPDATE Detalle_MetasMonitoreo D
    JOIN (SELECT Id_Cuenta, COALESCE(FN_EVAL_VALOR(v_Evaluacion, Id_Cuenta), 0) AS Base FROM Detalle_MetasMonitoreo
           WHERE Id_MetasMonitoreo = p_Id_MetasMonitoreo) B ON B.Id_Cuenta = D.Id_Cuenta
     SET D.Enero = B.Base + (D.Diciembre - B.Base) * 1 / 12, D.Febrero = B.Base + (D.Diciembre - B.Base) * 2 / 12,
         D.Marzo = B.Base + (D.Diciembre - B.Base) * 3 / 12, D.Abril = B.Base + (D.Diciembre - B.Base) * 4 / 12,
         D.Mayo = B.Base + (D.Diciembre - B.Base) * 5 / 12, D.Junio = B.Base + (D.Diciembre - B.Base) * 6 / 12,
         D.Julio = B.Base + (D.Diciembre - B.Base) * 7 / 12, D.Agosto = B.Base + (D.Diciembre - B.Base) * 8 / 12,
         D.Septiembre = B.Base + (D.Diciembre - B.Base) * 9 / 12, D.Octubre = B.Base + (D.Diciembre - B.Base) * 10 / 12,
         D.Noviembre = B.Base + (D.Diciembre - B.Base) * 11 / 12
   WHERE D.Id_MetasMonitoreo = p_Id_MetasMonitoreo AND v_Evaluacion IS NOT NULL;
END $$

-- The months (yyyymm, "Marzo 2024") of the institution's evaluations that fall in a year with
-- goals, the latest first: the dates on which goals and results can be compared.
DROP PROCEDURE IF EXISTS SP_LISTA_FECHA_METAS_INSTITUCION $$
CREATE PROCEDURE SP_LISTA_FECHA_METAS_INSTITUCION(IN p_Id_Institucion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT DISTINCT DATE_FORMAT(E.Fecha_Contable, '%Y%m') AS Fecha,
         CONCAT(FN_EVAL_MES(MONTH(E.Fecha_Contable)), ' ', YEAR(E.Fecha_Contable)) AS Descripcion
    FROM Evaluacion E
   WHERE E.Id_Institucion = p_Id_Institucion AND E.Id_Plantilla = p_Id_Plantilla AND E.Id_Pais = p_Id_Pais
     AND EXISTS (SELECT 1 FROM MetasMonitoreo M WHERE M.Id_Pais = E.Id_Pais AND M.Id_Plantilla = E.Id_Plantilla
                  AND M.Id_Institucion = E.Id_Institucion AND M.`Año` = YEAR(E.Fecha_Contable))
   ORDER BY Fecha DESC;
END $$

DROP PROCEDURE IF EXISTS SP_LISTA_FECHA_METAS_INDICADOR $$
CREATE PROCEDURE SP_LISTA_FECHA_METAS_INDICADOR(IN p_Id_Institucion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT DISTINCT DATE_FORMAT(E.Fecha_Contable, '%Y%m') AS Fecha,
         CONCAT(FN_EVAL_MES(MONTH(E.Fecha_Contable)), ' ', YEAR(E.Fecha_Contable)) AS Descripcion
    FROM Evaluacion E
   WHERE E.Id_Institucion = p_Id_Institucion AND E.Id_Plantilla = p_Id_Plantilla AND E.Id_Pais = p_Id_Pais
     AND EXISTS (SELECT 1 FROM MetasIndicador M WHERE M.Id_Pais = E.Id_Pais AND M.Id_Plantilla = E.Id_Plantilla
                  AND M.Id_Institucion = E.Id_Institucion AND M.`Año` = YEAR(E.Fecha_Contable))
   ORDER BY Fecha DESC;
END $$

-- Goal headers of the country's institutions that the user sees, the latest year first.
DROP PROCEDURE IF EXISTS SP_LISTADO_METASMONITOREO $$
CREATE PROCEDURE SP_LISTADO_METASMONITOREO(IN p_Id_Usuario INT, IN p_Id_Pais INT)
BEGIN
  SELECT M.Id_MetasMonitoreo, DATE_FORMAT(M.Fecha_Creacion, '%d-%m-%Y') AS Fecha_Creacion, M.`Año`, M.Id_Tipo_Metas,
         M.Estado, M.Id_Plantilla, COALESCE(I.Descripcion, '') AS Descripcion
    FROM MetasMonitoreo M
    LEFT JOIN Institucion I ON I.Id_Pais = M.Id_Pais AND I.Id_Institucion = M.Id_Institucion
   WHERE M.Id_Pais = p_Id_Pais AND FN_EVAL_VISIBLE(p_Id_Usuario, p_Id_Pais, M.Id_Institucion)
   ORDER BY M.`Año` DESC, Descripcion, M.Id_MetasMonitoreo;
END $$

DROP PROCEDURE IF EXISTS SP_LISTADO_METASINDICADOR $$
CREATE PROCEDURE SP_LISTADO_METASINDICADOR(IN p_Id_Usuario INT, IN p_Id_Pais INT)
BEGIN
  SELECT M.Id_MetasIndicador, DATE_FORMAT(M.Fecha_Creacion, '%d-%m-%Y') AS Fecha_Creacion, M.`Año`, M.Estado,
         M.Id_Plantilla, COALESCE(I.Descripcion, '') AS Descripcion
    FROM MetasIndicador M
    LEFT JOIN Institucion I ON I.Id_Pais = M.Id_Pais AND I.Id_Institucion = M.Id_Institucion
   WHERE M.Id_Pais = p_Id_Pais AND FN_EVAL_VISIBLE(p_Id_Usuario, p_Id_Pais, M.Id_Institucion)
   ORDER BY M.`Año` DESC, Descripcion, M.Id_MetasIndicador;
END $$

-- The goal of each account (scheme code) for the month of Fecha, from the institution's goals
-- of that year.
DROP PROCEDURE IF EXISTS SP_LISTADO_DETALLE_METASMONITOREO $$
CREATE PROCEDURE SP_LISTADO_DETALLE_METASMONITOREO(IN p_Fecha VARCHAR(40), IN p_Id_Institucion INT,
  IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Fecha DATETIME DEFAULT FN_MANT_FECHA(p_Fecha);
  SELECT D.Id_Cuenta,
         CASE MONTH(v_Fecha) WHEN 1 THEN D.Enero WHEN 2 THEN D.Febrero WHEN 3 THEN D.Marzo WHEN 4 THEN D.Abril
           WHEN 5 THEN D.Mayo WHEN 6 THEN D.Junio WHEN 7 THEN D.Julio WHEN 8 THEN D.Agosto WHEN 9 THEN D.Septiembre
           WHEN 10 THEN D.Octubre WHEN 11 THEN D.Noviembre ELSE D.Diciembre END AS Valor
    FROM MetasMonitoreo M
    JOIN Detalle_MetasMonitoreo D ON D.Id_MetasMonitoreo = M.Id_MetasMonitoreo
   WHERE M.Id_Institucion = p_Id_Institucion AND M.Id_Plantilla = p_Id_Plantilla AND M.Id_Pais = p_Id_Pais
     AND M.`Año` = YEAR(v_Fecha)
   ORDER BY D.Id_Cuenta;
END $$

-- The same for indicator goals; the indicator code comes back in Id_Cuenta, as the caller reads it.
DROP PROCEDURE IF EXISTS SP_LISTADO_DETALLE_METASINDICADOR $$
CREATE PROCEDURE SP_LISTADO_DETALLE_METASINDICADOR(IN p_Fecha VARCHAR(40), IN p_Id_Institucion INT,
  IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Fecha DATETIME DEFAULT FN_MANT_FECHA(p_Fecha);
  SELECT D.Id_Indicador AS Id_Cuenta,
         CASE MONTH(v_Fecha) WHEN 1 THEN D.Enero WHEN 2 THEN D.Febrero WHEN 3 THEN D.Marzo WHEN 4 THEN D.Abril
           WHEN 5 THEN D.Mayo WHEN 6 THEN D.Junio WHEN 7 THEN D.Julio WHEN 8 THEN D.Agosto WHEN 9 THEN D.Septiembre
           WHEN 10 THEN D.Octubre WHEN 11 THEN D.Noviembre ELSE D.Diciembre END AS Valor
    FROM MetasIndicador M
    JOIN Detalle_MetasIndicador D ON D.Id_MetasIndicador = M.Id_MetasIndicador
   WHERE M.Id_Institucion = p_Id_Institucion AND M.Id_Plantilla = p_Id_Plantilla AND M.Id_Pais = p_Id_Pais
     AND M.`Año` = YEAR(v_Fecha)
   ORDER BY D.Id_Indicador;
END $$

-- ---------------------------------------------------------------- expectations
-- The template's accounts (that of the first evaluation given) with their values in up to four
-- evaluations; an evaluation 0, or an account it lacks, gives 0. Tipo is the account type's name.
DROP PROCEDURE IF EXISTS SP_LISTAR_CUENTAS_EXPECTATIVAS $$
CREATE PROCEDURE SP_LISTAR_CUENTAS_EXPECTATIVAS(IN p_Id_Evaluacion1 BIGINT, IN p_Id_Evaluacion2 BIGINT,
  IN p_Id_Evaluacion3 BIGINT, IN p_Id_Evaluacion4 BIGINT)
BEGIN
  DECLARE v_Evaluacion BIGINT DEFAULT COALESCE(NULLIF(p_Id_Evaluacion1, 0), NULLIF(p_Id_Evaluacion2, 0),
    NULLIF(p_Id_Evaluacion3, 0), p_Id_Evaluacion4);
  SELECT C.Id_Cuenta, C.Descripcion, COALESCE(T.Descripcion, '') AS Tipo,
         COALESCE((SELECT Valor FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion1 AND Id_Cuenta = C.Id_Cuenta), 0) AS Valor1,
         COALESCE((SELECT Valor FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion2 AND Id_Cuenta = C.Id_Cuenta), 0) AS Valor2,
         COALESCE((SELECT Valor FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion3 AND Id_Cuenta = C.Id_Cuenta), 0) AS Valor3,
         COALESCE((SELECT Valor FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion4 AND Id_Cuenta = C.Id_Cuenta), 0) AS Valor4
    FROM Evaluacion E
    JOIN Cuenta C ON C.Id_Pais = E.Id_Pais AND C.Id_Plantilla = E.Id_Plantilla
    LEFT JOIN Tipo_Cuenta T ON T.Id_TipoCuenta = C.Tipo
   WHERE E.Id_Evaluacion = v_Evaluacion
   ORDER BY C.Tipo, REPLACE(C.Id_Cuenta, 'R', '');
END $$

-- The indicators of Indicadores ("code,code,"), in that order, with their values and traffic
-- lights in up to four evaluations; an evaluation 0, or an indicator it lacks, gives 0, '' and
-- -1 (no light).
DROP PROCEDURE IF EXISTS SP_LISTAR_INDICADORES_EXPECTATIVAS $$
CREATE PROCEDURE SP_LISTAR_INDICADORES_EXPECTATIVAS(IN p_Id_Evaluacion1 BIGINT, IN p_Id_Evaluacion2 BIGINT,
  IN p_Id_Evaluacion3 BIGINT, IN p_Id_Evaluacion4 BIGINT, IN p_Indicadores TEXT)
BEGIN
  DECLARE v_Evaluacion BIGINT DEFAULT COALESCE(NULLIF(p_Id_Evaluacion1, 0), NULLIF(p_Id_Evaluacion2, 0),
    NULLIF(p_Id_Evaluacion3, 0), p_Id_Evaluacion4);
  DECLARE v_Lista TEXT DEFAULT REPLACE(p_Indicadores, ' ', '');
  SELECT N.Id_Indicador, N.Descripcion,
         COALESCE(D1.Valor, 0) AS Valor1, COALESCE(D2.Valor, 0) AS Valor2, COALESCE(D3.Valor, 0) AS Valor3,
         COALESCE(D4.Valor, 0) AS Valor4,
         COALESCE(D1.TextoSemaforo, '') AS TextoSemaforo1, COALESCE(D2.TextoSemaforo, '') AS TextoSemaforo2,
         COALESCE(D3.TextoSemaforo, '') AS TextoSemaforo3, COALESCE(D4.TextoSemaforo, '') AS TextoSemaforo4,
         COALESCE(D1.EstadoSemaforo, -1) AS EstadoSemaforo1, COALESCE(D2.EstadoSemaforo, -1) AS EstadoSemaforo2,
         COALESCE(D3.EstadoSemaforo, -1) AS EstadoSemaforo3, COALESCE(D4.EstadoSemaforo, -1) AS EstadoSemaforo4
    FROM Evaluacion E
    JOIN Indicador N ON N.Id_Pais = E.Id_Pais AND N.Id_Plantilla = E.Id_Plantilla
    LEFT JOIN Detalle_Evaluacion_Indicador D1 ON D1.Id_Evaluacion = p_Id_Evaluacion1 AND D1.Id_Indicador = N.Id_Indicador
    LEFT JOIN Detalle_Evaluacion_Indicador D2 ON D2.Id_Evaluacion = p_Id_Evaluacion2 AND D2.Id_Indicador = N.Id_Indicador
    LEFT JOIN Detalle_Evaluacion_Indicador D3 ON D3.Id_Evaluacion = p_Id_Evaluacion3 AND D3.Id_Indicador = N.Id_Indicador
    LEFT JOIN Detalle_Evaluacion_Indicador D4 ON D4.Id_Evaluacion = p_Id_Evaluacion4 AND D4.Id_Indicador = N.Id_Indicador
   WHERE E.Id_Evaluacion = v_Evaluacion AND FIND_IN_SET(N.Id_Indicador, v_Lista) > 0
   ORDER BY FIND_IN_SET(N.Id_Indicador, v_Lista);
END $$

-- ---------------------------------------------------------------- user sessions
-- Binds a user to one machine (name and network address). Another machine's session of the user
-- refuses this one: that session's row comes back (any row makes the caller refuse the login).
-- Otherwise Tipo_Validacion 1 (the login) opens or renews the session of this machine; other
-- values only check. The session lives until it is unlocked (AdmSesionUsuario deletes the row)
-- or SP_VALIDA_USUARIOS_ENLINEA ends it.
DROP PROCEDURE IF EXISTS SP_VALIDA_SESION_USUARIO $$
CREATE PROCEDURE SP_VALIDA_SESION_USUARIO(IN p_Id_Usuario INT, IN p_Id_Pais INT, IN p_NombreComputador VARCHAR(255),
  IN p_Tipo_Validacion INT, IN p_Mac VARCHAR(100))
BEGIN
  IF EXISTS (SELECT 1 FROM Sesion_Usuario WHERE Id_Pais = p_Id_Pais AND Id_Usuario = p_Id_Usuario
              AND (NombreComputador <> p_NombreComputador OR Mac <> p_Mac)) THEN
    SELECT NombreComputador, Mac, DATE_FORMAT(Fecha, '%d-%m-%Y %H:%i:%s') AS Fecha
      FROM Sesion_Usuario WHERE Id_Pais = p_Id_Pais AND Id_Usuario = p_Id_Usuario;
  ELSEIF p_Tipo_Validacion = 1 THEN
    INSERT INTO Sesion_Usuario (Id_Pais, Id_Usuario, NombreComputador, Mac, Fecha)
      VALUES (p_Id_Pais, p_Id_Usuario, p_NombreComputador, p_Mac, NOW())
      ON DUPLICATE KEY UPDATE Fecha = NOW();
  END IF;
END $$

-- Ends the sessions that no longer live before the online users are listed. Connections reach
-- the database through the SQL Server stand-in, so the server can't tell which machines are
-- still connected under the SQL login (LoginSql); a session lives for the day it was opened.
DROP PROCEDURE IF EXISTS SP_VALIDA_USUARIOS_ENLINEA $$
CREATE PROCEDURE SP_VALIDA_USUARIOS_ENLINEA(IN p_LoginSql VARCHAR(128))
BEGIN
  DELETE FROM Sesion_Usuario WHERE Fecha < CURDATE();
END $$

DELIMITER ;
