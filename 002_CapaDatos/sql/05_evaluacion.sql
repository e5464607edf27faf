-- Evaluation procedures of the data layer, for MariaDB: an evaluation of one institution at one
-- accounting date on one template. UI/Evaluaciones.vb (Evaluar_Formulas) computes temporary
-- variables and indicators with the formula engine and applies them to the detail rows that
-- SP_GRABA_EVALUACION creates; the procedures here derive the values taken from earlier periods
-- and averages, grade each indicator against its ranges (the traffic light) and serve the
-- screens and reports. SP_PROCESO_REEVALUACION and SP_CREA_CONSOLIDACION run the same calculation
-- on the server (SP_EVAL_CALCULAR). Each procedure takes its IN parameters in the order its
-- CapaDatos caller passes them and returns the columns that caller reads, none of them NULL.
--
-- Conventions read from the callers and the indicator editor (AdmIndicadores):
-- * Dates arrive as text: yyyymm (the month's last day), yyyymmdd, yyyy-mm-dd or dd-mm-yyyy
--   (FN_MANT_FECHA). One evaluation per institution, template, type and month.
-- * Evaluacion.Estado 0 open, 1 closed; VistoBueno 1 approved; Id_Tipo_Evaluacion 1 individual,
--   2 consolidated (Id_Institucion 0, told apart by its Descripcion).
-- * Ranges R0..R5 are the six states R-, R+, A-, A+, V-, V+ (EstadoSemaforo 0..5; -1 error or
--   no range met). A range holds when its comparisons, joined left to right by Oplogico (0 AND,
--   1 OR, anything else ends the range), hold. Opcomparacion 0 =, 1 >, 2 >=, 3 <, 4 <=. The value
--   compared is Valor; for a question (TipoRango 1) the answer id, compared with Respuesta1..4;
--   TipoRango 2 compares Valor with the values of Variable1..4 in the same evaluation.
--   TextoSemaforo is the state's label, or 'Error', 'Fuera de rango', 'Sin respuesta'.
-- * A derived indicator (Tipo other than 0) is worth the sum, over its children in
--   Ponderacion_Indicador, of the weight of each child's state (-1 = locked, counts 0); it is
--   graded with the comparisons 1 and 2 of its ranges. Rojos/Amarillos/Verdes count its children
--   by colour. Rango1/Rango2 (-999 when unset) are the green thresholds the charts draw.
-- * VarPeriodo_Anterior: the value of Id_Origen in the evaluation Periodo months before; with Mes
--   1..12, in month Mes of the year Periodo years before. VarPromedio_* (average) and
--   VarAcumulado_* (sum): over the evaluations of the Periodo months before (with Mes 1..12:
--   since the last month Mes), plus the evaluation itself when Incluir_Evaluacion = 1.
--   Variable_Global: its latest value (Detalle_Variable_Global) at or before the date.
SET NAMES utf8mb4;
DELIMITER $$

-- ---------------------------------------------------------------- helpers
-- Months since year 0: one number per accounting month.
DROP FUNCTION IF EXISTS FN_EVAL_MESES $$
CREATE FUNCTION FN_EVAL_MESES(p_Fecha DATETIME) RETURNS INT DETERMINISTIC
  RETURN YEAR(p_Fecha) * 12 + MONTH(p_Fecha) - 1 $$

DROP FUNCTION IF EXISTS FN_EVAL_MES $$
CREATE FUNCTION FN_EVAL_MES(p_Mes INT) RETURNS VARCHAR(20) DETERMINISTIC
  RETURN COALESCE(ELT(p_Mes, 'Enero', 'Febrero', 'Marzo', 'Abril', 'Mayo', 'Junio', 'Julio',
    'Agosto', 'Septiembre', 'Octubre', 'Noviembre', 'Diciembre'), '') $$

-- 1 when the user may see the institution: no restriction, or listed in Restriccion_Usuario.
DROP FUNCTION IF EXISTS FN_EVAL_VISIBLE $$
CREATE FUNCTION FN_EVAL_VISIBLE(p_Id_Usuario INT, p_Id_Pais INT, p_Id_Institucion INT) RETURNS INT
  READS SQL DATA
  RETURN p_Id_Institucion = 0
      OR NOT EXISTS (SELECT 1 FROM Usuario WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais
                        AND Restriccion = 1)
      OR EXISTS (SELECT 1 FROM Restriccion_Usuario WHERE Id_Usuario = p_Id_Usuario
                    AND Id_Pais = p_Id_Pais AND Id_Institucion = p_Id_Institucion) $$

-- The value of a code (account, variable, temporary or extra variable, indicator) in an
-- evaluation; NULL when the evaluation has none.
DROP FUNCTION IF EXISTS FN_EVAL_VALOR $$
CREATE FUNCTION FN_EVAL_VALOR(p_Id_Evaluacion BIGINT, p_Codigo VARCHAR(50)) RETURNS DOUBLE
  READS SQL DATA
  RETURN COALESCE(
    (SELECT Valor FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Cuenta = p_Codigo),
    (SELECT Valor FROM Detalle_Evaluacion_Variable WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Variable = p_Codigo),
    (SELECT Valor FROM Detalle_Evaluacion_VarTemp WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_VarTemp = p_Codigo),
    (SELECT Valor FROM Detalle_Evaluacion_Variable_Extra WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Variable_Extra = p_Codigo),
    (SELECT Valor FROM Detalle_Evaluacion_Indicador WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Indicador = p_Codigo)) $$

-- What a range comparison compares with (see the conventions above).
DROP FUNCTION IF EXISTS FN_EVAL_OPERANDO $$
CREATE FUNCTION FN_EVAL_OPERANDO(p_Id_Evaluacion BIGINT, p_Tipo INT, p_TipoRango INT, p_Valor VARCHAR(100),
  p_Respuesta INT, p_Variable VARCHAR(50)) RETURNS DOUBLE READS SQL DATA
  RETURN CASE WHEN p_Tipo = 0 AND p_TipoRango = 1 THEN p_Respuesta
              WHEN p_Tipo = 0 AND p_TipoRango = 2 THEN FN_EVAL_VALOR(p_Id_Evaluacion, p_Variable)
              ELSE CAST(REPLACE(p_Valor, ',', '.') AS DOUBLE) END $$

DROP FUNCTION IF EXISTS FN_EVAL_COMPARA $$
CREATE FUNCTION FN_EVAL_COMPARA(p_X DOUBLE, p_Op INT, p_A DOUBLE) RETURNS INT DETERMINISTIC
  RETURN CASE WHEN p_X IS NULL OR p_A IS NULL THEN 0
              WHEN p_Op = 0 THEN p_X = p_A WHEN p_Op = 1 THEN p_X > p_A WHEN p_Op = 2 THEN p_X >= p_A
              WHEN p_Op = 3 THEN p_X < p_A WHEN p_Op = 4 THEN p_X <= p_A ELSE 0 END $$

DROP FUNCTION IF EXISTS FN_EVAL_CONDICION $$
CREATE FUNCTION FN_EVAL_CONDICION(p_X DOUBLE, p_Op1 INT, p_A1 DOUBLE, p_L1 INT, p_Op2 INT, p_A2 DOUBLE,
  p_L2 INT, p_Op3 INT, p_A3 DOUBLE, p_L3 INT, p_Op4 INT, p_A4 DOUBLE) RETURNS INT DETERMINISTIC
BEGIN
  DECLARE r INT DEFAULT FN_EVAL_COMPARA(p_X, p_Op1, p_A1);
  IF p_L1 NOT IN (0, 1) THEN RETURN r; END IF;
  SET r = IF(p_L1 = 0, r AND FN_EVAL_COMPARA(p_X, p_Op2, p_A2), r OR FN_EVAL_COMPARA(p_X, p_Op2, p_A2));
  IF p_L2 NOT IN (0, 1) THEN RETURN r; END IF;
  SET r = IF(p_L2 = 0, r AND FN_EVAL_COMPARA(p_X, p_Op3, p_A3), r OR FN_EVAL_COMPARA(p_X, p_Op3, p_A3));
  IF p_L3 NOT IN (0, 1) THEN RETURN r; END IF;
  RETURN IF(p_L3 = 0, r AND FN_EVAL_COMPARA(p_X, p_Op4, p_A4), r OR FN_EVAL_COMPARA(p_X, p_Op4, p_A4));
END $$

-- 1 when an evaluation of month p_Meses falls in the window of an average or accumulation of
-- the evaluation of month p_Actual.
DROP FUNCTION IF EXISTS FN_EVAL_EN_VENTANA $$
CREATE FUNCTION FN_EVAL_EN_VENTANA(p_Actual INT, p_Meses INT, p_Periodo INT, p_Mes INT, p_Incluir INT)
  RETURNS INT DETERMINISTIC
  RETURN CASE WHEN p_Meses IS NULL THEN 0
              WHEN p_Meses = p_Actual THEN p_Incluir = 1
              WHEN p_Mes BETWEEN 1 AND 12 THEN p_Meses >= p_Actual - MOD(p_Actual - p_Mes + 1, 12) AND p_Meses < p_Actual
              ELSE p_Meses >= p_Actual - p_Periodo AND p_Meses < p_Actual END $$

-- Detail rows for everything of the template that the evaluation lacks: accounts and the
-- variables of the institution's cooperative type at 0, temporary variables at 0, indicators
-- not yet graded. Rows of temporary variables and indicators the template no longer has go.
DROP PROCEDURE IF EXISTS SP_EVAL_SEMBRAR $$
CREATE PROCEDURE SP_EVAL_SEMBRAR(IN p_Id_Evaluacion BIGINT)
BEGIN
  INSERT IGNORE INTO Detalle_Evaluacion_Cuenta (Id_Evaluacion, Id_Cuenta, Valor)
    SELECT E.Id_Evaluacion, C.Id_Cuenta, 0 FROM Evaluacion E
      JOIN Cuenta C ON C.Id_Plantilla = E.Id_Plantilla AND C.Id_Pais = E.Id_Pais
     WHERE E.Id_Evaluacion = p_Id_Evaluacion;
  INSERT IGNORE INTO Detalle_Evaluacion_Variable (Id_Evaluacion, Id_Variable, Valor)
    SELECT E.Id_Evaluacion, V.Id_Variable, 0 FROM Evaluacion E
      JOIN Variable V ON V.Id_Plantilla = E.Id_Plantilla AND V.Id_Pais = E.Id_Pais
      LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
     WHERE E.Id_Evaluacion = p_Id_Evaluacion
       AND (V.Id_Tipo_Cooperativa = 0 OR E.Id_Institucion = 0 OR V.Id_Tipo_Cooperativa = I.Id_Tipo_Cooperativa);
  INSERT IGNORE INTO Detalle_Evaluacion_VarTemp (Id_Evaluacion, Id_VarTemp, Valor)
    SELECT E.Id_Evaluacion, V.Id_VarTemp, 0 FROM Evaluacion E
      JOIN VarTemp V ON V.Id_Plantilla = E.Id_Plantilla AND V.Id_Pais = E.Id_Pais
     WHERE E.Id_Evaluacion = p_Id_Evaluacion;
  INSERT IGNORE INTO Detalle_Evaluacion_Indicador (Id_Evaluacion, Id_Indicador, EstadoSemaforo)
    SELECT E.Id_Evaluacion, I.Id_Indicador, -1 FROM Evaluacion E
      JOIN Indicador I ON I.Id_Plantilla = E.Id_Plantilla AND I.Id_Pais = E.Id_Pais
     WHERE E.Id_Evaluacion = p_Id_Evaluacion;
  DELETE D FROM Detalle_Evaluacion_VarTemp D JOIN Evaluacion E ON E.Id_Evaluacion = D.Id_Evaluacion
    LEFT JOIN VarTemp V ON V.Id_Plantilla = E.Id_Plantilla AND V.Id_Pais = E.Id_Pais AND V.Id_VarTemp = D.Id_VarTemp
   WHERE D.Id_Evaluacion = p_Id_Evaluacion AND V.Id_VarTemp IS NULL;
  DELETE D FROM Detalle_Evaluacion_Indicador D JOIN Evaluacion E ON E.Id_Evaluacion = D.Id_Evaluacion
    LEFT JOIN Indicador I ON I.Id_Plantilla = E.Id_Plantilla AND I.Id_Pais = E.Id_Pais AND I.Id_Indicador = D.Id_Indicador
   WHERE D.Id_Evaluacion = p_Id_Evaluacion AND I.Id_Indicador IS NULL;
END $$

-- The evaluations of the same institution (for a consolidation: of the same description),
-- template and type before the evaluation's month, the latest one of each month.
DROP PROCEDURE IF EXISTS SP_EVAL_PREVIAS $$
CREATE PROCEDURE SP_EVAL_PREVIAS(IN p_Id_Evaluacion BIGINT)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_previas;
  CREATE TEMPORARY TABLE tmp_eval_previas (Id_Evaluacion BIGINT NOT NULL PRIMARY KEY, Meses INT NOT NULL)
    SELECT MAX(P.Id_Evaluacion) AS Id_Evaluacion, FN_EVAL_MESES(P.Fecha_Contable) AS Meses
      FROM Evaluacion E JOIN Evaluacion P ON P.Id_Pais = E.Id_Pais AND P.Id_Plantilla = E.Id_Plantilla
       AND P.Id_Institucion = E.Id_Institucion AND P.Id_Tipo_Evaluacion = E.Id_Tipo_Evaluacion
       AND (E.Id_Tipo_Evaluacion <> 2 OR P.Descripcion = E.Descripcion)
       AND FN_EVAL_MESES(P.Fecha_Contable) < FN_EVAL_MESES(E.Fecha_Contable)
     WHERE E.Id_Evaluacion = p_Id_Evaluacion
     GROUP BY FN_EVAL_MESES(P.Fecha_Contable);
END $$

-- tmp_eval_periodo: the values of the template's previous-period variables.
DROP PROCEDURE IF EXISTS SP_EVAL_PERIODO $$
CREATE PROCEDURE SP_EVAL_PERIODO(IN p_Id_Evaluacion BIGINT)
BEGIN
  DECLARE v_Actual INT DEFAULT (SELECT FN_EVAL_MESES(Fecha_Contable) FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  CALL SP_EVAL_PREVIAS(p_Id_Evaluacion);
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_periodo;
  CREATE TEMPORARY TABLE tmp_eval_periodo (Codigo VARCHAR(50) NOT NULL PRIMARY KEY, Valor DOUBLE NOT NULL)
    SELECT V.Id_VarPeriodo_Anterior AS Codigo, COALESCE(MAX(FN_EVAL_VALOR(P.Id_Evaluacion, V.Id_Origen)), 0) AS Valor
      FROM Evaluacion E
      JOIN VarPeriodo_Anterior V ON V.Id_Plantilla = E.Id_Plantilla AND V.Id_Pais = E.Id_Pais
      LEFT JOIN tmp_eval_previas P ON P.Meses = IF(V.Mes BETWEEN 1 AND 12,
           (FLOOR(v_Actual / 12) - V.Periodo) * 12 + V.Mes - 1, v_Actual - V.Periodo)
     WHERE E.Id_Evaluacion = p_Id_Evaluacion
     GROUP BY V.Id_VarPeriodo_Anterior;
END $$

-- Detalle_Evaluacion_Variable_Extra: the evaluation's averaged, accumulated and global variables.
DROP PROCEDURE IF EXISTS SP_EVAL_EXTRAS $$
CREATE PROCEDURE SP_EVAL_EXTRAS(IN p_Id_Evaluacion BIGINT)
BEGIN
  DECLARE v_Id_Plantilla INT DEFAULT (SELECT Id_Plantilla FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  DECLARE v_Id_Pais INT DEFAULT (SELECT Id_Pais FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  DECLARE v_Actual INT DEFAULT (SELECT FN_EVAL_MESES(Fecha_Contable) FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  CALL SP_EVAL_PREVIAS(p_Id_Evaluacion);
  INSERT INTO tmp_eval_previas VALUES (p_Id_Evaluacion, v_Actual);
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_extra;
  CREATE TEMPORARY TABLE tmp_eval_extra (Codigo VARCHAR(50) NOT NULL PRIMARY KEY, Valor DOUBLE NOT NULL);
  INSERT IGNORE INTO tmp_eval_extra
    SELECT V.Id_VarPromedio_Cuenta, COALESCE(AVG(D.Valor), 0) FROM VarPromedio_Cuenta V
      LEFT JOIN tmp_eval_previas W ON FN_EVAL_EN_VENTANA(v_Actual, W.Meses, V.Periodo, V.Mes, V.Incluir_Evaluacion)
      LEFT JOIN Detalle_Evaluacion_Cuenta D ON D.Id_Evaluacion = W.Id_Evaluacion AND D.Id_Cuenta = V.Id_Origen
     WHERE V.Id_Plantilla = v_Id_Plantilla AND V.Id_Pais = v_Id_Pais GROUP BY V.Id_VarPromedio_Cuenta;
  INSERT IGNORE INTO tmp_eval_extra
    SELECT V.Id_VarPromedio_Variable, COALESCE(AVG(D.Valor), 0) FROM VarPromedio_Variable V
      LEFT JOIN tmp_eval_previas W ON FN_EVAL_EN_VENTANA(v_Actual, W.Meses, V.Periodo, V.Mes, V.Incluir_Evaluacion)
      LEFT JOIN Detalle_Evaluacion_Variable D ON D.Id_Evaluacion = W.Id_Evaluacion AND D.Id_Variable = V.Id_Origen
     WHERE V.Id_Plantilla = v_Id_Plantilla AND V.Id_Pais = v_Id_Pais GROUP BY V.Id_VarPromedio_Variable;
  INSERT IGNORE INTO tmp_eval_extra
    SELECT V.Id_VarPromedio_VarTemp, COALESCE(AVG(D.Valor), 0) FROM VarPromedio_VarTemp V
      LEFT JOIN tmp_eval_previas W ON FN_EVAL_EN_VENTANA(v_Actual, W.Meses, V.Periodo, V.Mes, V.Incluir_Evaluacion)
      LEFT JOIN Detalle_Evaluacion_VarTemp D ON D.Id_Evaluacion = W.Id_Evaluacion AND D.Id_VarTemp = V.Id_Origen
     WHERE V.Id_Plantilla = v_Id_Plantilla AND V.Id_Pais = v_Id_Pais GROUP BY V.Id_VarPromedio_VarTemp;
  INSERT IGNORE INTO tmp_eval_extra
    SELECT V.Id_VarAcumulado_Cuenta, COALESCE(SUM(D.Valor), 0) FROM VarAcumulado_Cuenta V
      LEFT JOIN tmp_eval_previas W ON FN_EVAL_EN_VENTANA(v_Actual, W.Meses, V.Periodo, V.Mes, V.Incluir_Evaluacion)
      LEFT JOIN Detalle_Evaluacion_Cuenta D ON D.Id_Evaluacion = W.Id_Evaluacion AND D.Id_Cuenta = V.Id_Origen
     WHERE V.Id_Plantilla = v_Id_Plantilla AND V.Id_Pais = v_Id_Pais GROUP BY V.Id_VarAcumulado_Cuenta;
  INSERT IGNORE INTO tmp_eval_extra
    SELECT V.Id_VarAcumulado_Variable, COALESCE(SUM(D.Valor), 0) FROM VarAcumulado_Variable V
      LEFT JOIN tmp_eval_previas W ON FN_EVAL_EN_VENTANA(v_Actual, W.Meses, V.Periodo, V.Mes, V.Incluir_Evaluacion)
      LEFT JOIN Detalle_Evaluacion_Variable D ON D.Id_Evaluacion = W.Id_Evaluacion AND D.Id_Variable = V.Id_Origen
     WHERE V.Id_Plantilla = v_Id_Plantilla AND V.Id_Pais = v_Id_Pais GROUP BY V.Id_VarAcumulado_Variable;
  INSERT IGNORE INTO tmp_eval_extra
    SELECT V.Id_VarAcumulado_VarTemp, COALESCE(SUM(D.Valor), 0) FROM VarAcumulado_VarTemp V
      LEFT JOIN tmp_eval_previas W ON FN_EVAL_EN_VENTANA(v_Actual, W.Meses, V.Periodo, V.Mes, V.Incluir_Evaluacion)
      LEFT JOIN Detalle_Evaluacion_VarTemp D ON D.Id_Evaluacion = W.Id_Evaluacion AND D.Id_VarTemp = V.Id_Origen
     WHERE V.Id_Plantilla = v_Id_Plantilla AND V.Id_Pais = v_Id_Pais GROUP BY V.Id_VarAcumulado_VarTemp;
  INSERT IGNORE INTO tmp_eval_extra
    SELECT G.Id_Variable_Global, COALESCE((SELECT D.Valor FROM Detalle_Variable_Global D
             WHERE D.Id_Plantilla = G.Id_Plantilla AND D.Id_Pais = G.Id_Pais
               AND D.Id_Variable_Global = G.Id_Variable_Global AND FN_EVAL_MESES(D.Fecha_Contable) <= v_Actual
             ORDER BY D.Fecha_Contable DESC LIMIT 1), 0)
      FROM Variable_Global G WHERE G.Id_Plantilla = v_Id_Plantilla AND G.Id_Pais = v_Id_Pais;
  DELETE FROM Detalle_Evaluacion_Variable_Extra WHERE Id_Evaluacion = p_Id_Evaluacion;
  INSERT INTO Detalle_Evaluacion_Variable_Extra (Id_Evaluacion, Id_Variable_Extra, Valor)
    SELECT p_Id_Evaluacion, Codigo, Valor FROM tmp_eval_extra;
END $$

-- Evaluates a formula over the codes of tmp_eval_valores (Codigo, Valor), as the formula engine
-- does in UI/Evaluaciones.vb and AdmInformeCalificacion: numbers, + - * / % and ^ or ** (power,
-- grouping to the right), ( ), comparisons = == <> != < > <= >= giving 1 or 0, AND OR NOT (also
-- && ||; ! is a NOT that binds tighter) and the functions ABS SQRT SQR ROUND EXP LN LOG (base 10)
-- LOG10 INT FLOOR CEILING SGN MIN MAX IIF SUM INLIST RND. p_Valor is NULL (the program's NaN or
-- infinity) for an unknown code, a division by zero or any other fault. The statement run holds
-- the formula's operators and numbers; the codes' values go in @eval_valores.
DROP PROCEDURE IF EXISTS SP_EVAL_FORMULA $$
CREATE PROCEDURE SP_EVAL_FORMULA(IN p_Formula TEXT, OUT p_Valor DOUBLE)
BEGIN
  -- numbers become doubles, as in the engine: 1/3 is 0.333..., not a decimal rounded to 4 places
  DECLARE v_Resto TEXT DEFAULT REGEXP_REPLACE(REPLACE(REPLACE(REPLACE(COALESCE(p_Formula, ''), CHAR(13), ' '),
    CHAR(10), ' '), CHAR(9), ' '), '(?<![A-Za-z0-9_.])([0-9]+\\.?[0-9]*|\\.[0-9]+)([eE][-+]?[0-9]+)?', '(\\1\\2 + 0e0)');
  DECLARE v_Sql TEXT DEFAULT '';
  DECLARE v_Tramo TEXT;
  DECLARE v_Token VARCHAR(100);
  DECLARE v_Pos INT;
  DECLARE v_N INT DEFAULT 0;
  DECLARE v_Valor DOUBLE;
  DECLARE v_Valido INT DEFAULT 1;
  DECLARE CONTINUE HANDLER FOR SQLEXCEPTION SET v_Valido = 0;
  SET p_Valor = NULL, @eval_valores = JSON_ARRAY();
  -- in SQL's words, innermost first: x ^ y is POW(x, y), SUM(a, b) ((a) + (b)), SUM(a), MAX(a) and
  -- MIN(a) (a), INLIST(x, a, b) (0 < FIELD(x, a, b, 0 / 0)) (the NULL of 0 / 0 equals nothing),
  -- RND(x) (RAND() * (x))
  REPEAT
    SET v_Sql = v_Resto, v_Resto = REGEXP_REPLACE(v_Resto, CONCAT('(?<![A-Za-z0-9_.])((?&a))\\s*(?:\\^|\\*\\*)\\s*',
      '([-+]?\\s*(?&a))(?!\\s*(?:\\^|\\*\\*))(?(DEFINE)(?<a>(?>(?!(?:AND|OR|NOT)\\b)[A-Za-z_][A-Za-z0-9_]*+\\s*+(?&p)?|',
      '(?&p)))(?<p>\\((?:[^()]++|(?&p))*+\\)))'), 'POW(\\1, \\2)'),
      v_Resto = REGEXP_REPLACE(v_Resto, '\\bSUM\\s*\\(((?:[^(),]++|(\\((?:[^()]++|(?2))*+\\)))*+),((?:[^()]++|(?2))*+)\\)',
        '((\\1) + SUM(\\3))'),
      v_Resto = REGEXP_REPLACE(v_Resto, '\\b(?:SUM|MAX|MIN)\\s*(\\((?:[^(),]++|(\\((?:[^()]++|(?2))*+\\)))*+\\))', '\\1'),
      v_Resto = REGEXP_REPLACE(REGEXP_REPLACE(v_Resto, '\\bINLIST\\s*\\(((?:[^()]++|(\\((?:[^()]++|(?2))*+\\)))*+)\\)',
        '(0 < FIELD(\\1, 0 / 0))'), '\\bRND\\s*(\\((?:[^()]++|(?1))*+\\))', '(RAND() * \\1)');
  UNTIL v_Resto = v_Sql END REPEAT;
  SET v_Sql = '';
  WHILE v_Valido = 1 AND v_Resto <> '' DO
    SET v_Pos = REGEXP_INSTR(v_Resto, '[A-Za-z_][A-Za-z0-9_]*');
    IF v_Pos = 0 THEN
      SET v_Tramo = v_Resto, v_Token = NULL, v_Resto = '';
    ELSE
      SET v_Tramo = LEFT(v_Resto, v_Pos - 1), v_Token = REGEXP_SUBSTR(v_Resto, '[A-Za-z_][A-Za-z0-9_]*');
      SET v_Resto = SUBSTRING(v_Resto, v_Pos + CHAR_LENGTH(v_Token));
    END IF;
    IF REPLACE(REPLACE(v_Tramo, '&&', ''), '||', '') REGEXP '[^-+*/%()., 0-9<>=!]' THEN SET v_Valido = 0; END IF;
    -- spaced operators: "--" or "/*" never start an SQL comment
    SET v_Sql = CONCAT(v_Sql, REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(REPLACE(v_Tramo, '==', '='), '&&', ' AND '), '||', ' OR '),
      '-', ' - '), '*', ' * '), '/', ' / '));
    IF v_Token IS NOT NULL AND v_Tramo REGEXP '[0-9.]$' AND v_Token REGEXP '^[eE][0-9]*$' THEN
      -- exponent of a number such as 1e5 or 1E-3
      SET v_Sql = CONCAT(v_Sql, v_Token);
      IF v_Token IN ('e', 'E') AND LEFT(v_Resto, 1) IN ('-', '+') THEN
        SET v_Sql = CONCAT(v_Sql, LEFT(v_Resto, 1)), v_Resto = SUBSTRING(v_Resto, 2);
      END IF;
    ELSEIF LEFT(TRIM(v_Resto), 1) = '(' AND UPPER(v_Token) IN ('ABS', 'SQRT', 'SQR', 'ROUND', 'EXP', 'LN', 'LOG', 'LOG10',
        'INT', 'FLOOR', 'CEILING', 'SGN', 'MIN', 'MAX', 'IIF', 'POW', 'FIELD', 'RAND') THEN
      SET v_Sql = CONCAT(v_Sql, CASE UPPER(v_Token) WHEN 'MIN' THEN 'LEAST' WHEN 'MAX' THEN 'GREATEST' WHEN 'SQR' THEN 'SQRT'
        WHEN 'IIF' THEN 'IF' WHEN 'INT' THEN 'FLOOR' WHEN 'SGN' THEN 'SIGN' WHEN 'LOG' THEN 'LOG10' ELSE UPPER(v_Token) END);
    ELSEIF UPPER(v_Token) IN ('AND', 'OR', 'NOT') THEN
      SET v_Sql = CONCAT(v_Sql, ' ', UPPER(v_Token), ' ');
    ELSEIF EXISTS (SELECT 1 FROM tmp_eval_valores WHERE Codigo = v_Token) THEN
      SET v_Valor = (SELECT Valor FROM tmp_eval_valores WHERE Codigo = v_Token);
      IF v_Valor IS NULL THEN SET v_Valido = 0; END IF;
      SET @eval_valores = JSON_ARRAY_APPEND(@eval_valores, '$', v_Valor);
      SET v_Sql = CONCAT(v_Sql, '(JSON_VALUE(@eval_valores, ''$[', v_N, ']'') + 0e0)'), v_N = v_N + 1;
    ELSEIF v_Token IS NOT NULL THEN
      SET v_Valido = 0;
    END IF;
  END WHILE;
  IF v_Valido = 1 AND TRIM(v_Sql) <> '' THEN
    SET @eval_resultado = NULL, @eval_sql = CONCAT('SELECT ', v_Sql, ' INTO @eval_resultado');
    PREPARE st_eval FROM @eval_sql;
    IF v_Valido = 1 THEN
      EXECUTE st_eval;
      DEALLOCATE PREPARE st_eval;
    END IF;
    IF v_Valido = 1 THEN SET p_Valor = @eval_resultado; END IF;
  END IF;
END $$

-- One pass over the temporary variables in the program's order: each is evaluated and defined
-- for the next; with p_Guardar = 1 it is stored too (0 for a fault, as the program does).
DROP PROCEDURE IF EXISTS SP_EVAL_VARTEMP $$
CREATE PROCEDURE SP_EVAL_VARTEMP(IN p_Id_Evaluacion BIGINT, IN p_Guardar INT)
BEGIN
  DECLARE v_Fin INT DEFAULT 0;
  DECLARE v_Id VARCHAR(50);
  DECLARE v_Formula TEXT;
  DECLARE v_Valor DOUBLE;
  DECLARE c_VarTemp CURSOR FOR
    SELECT V.Id_VarTemp, V.Formula FROM Evaluacion E
      JOIN VarTemp V ON V.Id_Plantilla = E.Id_Plantilla AND V.Id_Pais = E.Id_Pais
     WHERE E.Id_Evaluacion = p_Id_Evaluacion
     ORDER BY CAST(SUBSTRING(V.Id_VarTemp, 3, 50) AS DECIMAL(30, 6)), V.Id_VarTemp;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_Fin = 1;
  OPEN c_VarTemp;
  lectura: LOOP
    FETCH c_VarTemp INTO v_Id, v_Formula;
    IF v_Fin = 1 THEN LEAVE lectura; END IF;
    CALL SP_EVAL_FORMULA(v_Formula, v_Valor);
    REPLACE INTO tmp_eval_valores (Codigo, Valor) VALUES (v_Id, v_Valor);
    IF p_Guardar = 1 THEN
      UPDATE Detalle_Evaluacion_VarTemp SET Valor = COALESCE(v_Valor, 0)
       WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_VarTemp = v_Id;
    END IF;
  END LOOP;
  CLOSE c_VarTemp;
END $$

-- The whole calculation of UI/Evaluaciones.vb (Evaluar_Formulas) on the server: accounts,
-- variables and previous-period values; temporary variables (a first pass that is not stored,
-- a stored one, the extra variables, a second stored one; one more round in country 12); the
-- base indicators with a formula ('Ok', or 0 and 'Error'); then the analysis.
DROP PROCEDURE IF EXISTS SP_EVAL_CALCULAR $$
CREATE PROCEDURE SP_EVAL_CALCULAR(IN p_Id_Evaluacion BIGINT)
BEGIN
  DECLARE v_Fin INT DEFAULT 0;
  DECLARE v_Id VARCHAR(50);
  DECLARE v_Formula TEXT;
  DECLARE v_Valor DOUBLE;
  DECLARE v_Id_Pais INT DEFAULT (SELECT Id_Pais FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  DECLARE c_Indicador CURSOR FOR
    SELECT I.Id_Indicador, I.Formula FROM Evaluacion E
      JOIN Indicador I ON I.Id_Plantilla = E.Id_Plantilla AND I.Id_Pais = E.Id_Pais
     WHERE E.Id_Evaluacion = p_Id_Evaluacion AND I.Tipo = 0 AND I.TipoRango <> 1;
  DECLARE CONTINUE HANDLER FOR NOT FOUND SET v_Fin = 1;
  IF v_Id_Pais IS NOT NULL THEN
    CALL SP_EVAL_SEMBRAR(p_Id_Evaluacion);
    DROP TEMPORARY TABLE IF EXISTS tmp_eval_valores;
    CREATE TEMPORARY TABLE tmp_eval_valores (Codigo VARCHAR(50) NOT NULL PRIMARY KEY, Valor DOUBLE NULL);
    REPLACE INTO tmp_eval_valores SELECT Id_Cuenta, Valor FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion;
    REPLACE INTO tmp_eval_valores SELECT Id_Variable, Valor FROM Detalle_Evaluacion_Variable WHERE Id_Evaluacion = p_Id_Evaluacion;
    CALL SP_EVAL_PERIODO(p_Id_Evaluacion);
    REPLACE INTO tmp_eval_valores SELECT Codigo, Valor FROM tmp_eval_periodo;
    CALL SP_EVAL_VARTEMP(p_Id_Evaluacion, 0);
    CALL SP_EVAL_VARTEMP(p_Id_Evaluacion, 1);
    CALL SP_EVAL_EXTRAS(p_Id_Evaluacion);
    REPLACE INTO tmp_eval_valores SELECT Id_Variable_Extra, Valor FROM Detalle_Evaluacion_Variable_Extra WHERE Id_Evaluacion = p_Id_Evaluacion;
    CALL SP_EVAL_VARTEMP(p_Id_Evaluacion, 1);
    IF v_Id_Pais = 12 THEN
      CALL SP_EVAL_EXTRAS(p_Id_Evaluacion);
      REPLACE INTO tmp_eval_valores SELECT Id_Variable_Extra, Valor FROM Detalle_Evaluacion_Variable_Extra WHERE Id_Evaluacion = p_Id_Evaluacion;
      CALL SP_EVAL_VARTEMP(p_Id_Evaluacion, 1);
    END IF;
    SET v_Fin = 0;
    OPEN c_Indicador;
    lectura: LOOP
      FETCH c_Indicador INTO v_Id, v_Formula;
      IF v_Fin = 1 THEN LEAVE lectura; END IF;
      CALL SP_EVAL_FORMULA(v_Formula, v_Valor);
      UPDATE Detalle_Evaluacion_Indicador SET Valor = COALESCE(v_Valor, 0), ResultadoIndicador = IF(v_Valor IS NULL, 'Error', 'Ok')
       WHERE Id_Evaluacion = p_Id_Evaluacion AND Id_Indicador = v_Id;
    END LOOP;
    CLOSE c_Indicador;
    CALL SP_GENERA_ANALISIS(p_Id_Evaluacion, 0);
  END IF;
END $$

-- Grades one group of indicators with tmp_eval_rango: the base ones (p_Nivel -1) or the derived
-- ones of one level. The first range met gives the state; an indicator that is not 'Ok' or meets
-- no range gets -1.
DROP PROCEDURE IF EXISTS SP_EVAL_SEMAFORO $$
CREATE PROCEDURE SP_EVAL_SEMAFORO(IN p_Id_Evaluacion BIGINT, IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_Nivel INT)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_estado;
  CREATE TEMPORARY TABLE tmp_eval_estado (Id_Indicador VARCHAR(50) NOT NULL PRIMARY KEY, K INT NOT NULL)
    SELECT R.Id_Indicador, MIN(R.K) AS K FROM tmp_eval_rango R
      JOIN Indicador I ON I.Id_Plantilla = p_Id_Plantilla AND I.Id_Pais = p_Id_Pais AND I.Id_Indicador = R.Id_Indicador
      JOIN Detalle_Evaluacion_Indicador D ON D.Id_Evaluacion = p_Id_Evaluacion AND D.Id_Indicador = R.Id_Indicador
     WHERE IF(p_Nivel < 0, I.Tipo = 0, I.Tipo <> 0 AND I.Nivel = p_Nivel) AND D.ResultadoIndicador = 'Ok'
       AND FN_EVAL_CONDICION(IF(I.Tipo = 0 AND I.TipoRango = 1, D.Respuesta, D.Valor),
             R.Op1, R.A1, R.L1, R.Op2, R.A2, R.L2, R.Op3, R.A3, R.L3, R.Op4, R.A4) = 1
     GROUP BY R.Id_Indicador;
  UPDATE Detalle_Evaluacion_Indicador D
    JOIN Indicador I ON I.Id_Plantilla = p_Id_Plantilla AND I.Id_Pais = p_Id_Pais AND I.Id_Indicador = D.Id_Indicador
    LEFT JOIN tmp_eval_estado S ON S.Id_Indicador = D.Id_Indicador
     SET D.EstadoSemaforo = IF(D.ResultadoIndicador = 'Ok' AND S.K IS NOT NULL, S.K, -1),
         D.TextoSemaforo = CASE WHEN D.ResultadoIndicador = 'Error' THEN 'Error'
           WHEN D.ResultadoIndicador <> 'Ok' THEN IF(I.Tipo = 0 AND I.TipoRango = 1, 'Sin respuesta', '')
           WHEN S.K IS NULL THEN 'Fuera de rango' ELSE ELT(S.K + 1, 'R-', 'R+', 'A-', 'A+', 'V-', 'V+') END
   WHERE D.Id_Evaluacion = p_Id_Evaluacion AND IF(p_Nivel < 0, I.Tipo = 0, I.Tipo <> 0 AND I.Nivel = p_Nivel);
END $$

-- ---------------------------------------------------------------- procedures the program calls
-- Creates the evaluation (or, when the institution already has one of that type in that month
-- on the template, takes it again; a closed one is left as it is), takes the account values and
-- variables the user staged in Paso_Detalle_Evaluacion_Cuenta and _Variable (Id_Evaluacion 0 or
-- its id), and adds the detail rows the program's UPDATEs need. Returns Id_Evaluacion.
DROP PROCEDURE IF EXISTS SP_GRABA_EVALUACION $$
CREATE PROCEDURE SP_GRABA_EVALUACION(IN p_Id_Usuario INT, IN p_Id_Institucion INT, IN p_Fecha_Evaluacion VARCHAR(40),
  IN p_Fecha_Contable VARCHAR(40), IN p_Descripcion VARCHAR(255), IN p_Observacion VARCHAR(2000), IN p_TipoEval INT,
  IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Fecha DATETIME DEFAULT COALESCE(FN_MANT_FECHA(NULLIF(TRIM(p_Fecha_Contable), '')), CURDATE());
  DECLARE v_Evaluada DATETIME DEFAULT COALESCE(FN_MANT_FECHA(NULLIF(TRIM(p_Fecha_Evaluacion), '')), NOW());
  DECLARE v_Tipo INT DEFAULT IF(p_TipoEval > 0, p_TipoEval, 1);
  DECLARE v_Id BIGINT;
  DECLARE v_Estado INT DEFAULT 0;
  SET v_Id = (SELECT MAX(Id_Evaluacion) FROM Evaluacion WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla
                AND Id_Institucion = p_Id_Institucion AND Id_Tipo_Evaluacion = v_Tipo
                AND FN_EVAL_MESES(Fecha_Contable) = FN_EVAL_MESES(v_Fecha));
  IF v_Id IS NULL THEN
    INSERT INTO Evaluacion (Id_Pais, Id_Plantilla, Id_Institucion, Id_Usuario, Fecha_Evaluacion, Fecha_Contable,
      Descripcion, Observacion, Id_Tipo_Evaluacion, Estado, VistoBueno)
    VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Institucion, p_Id_Usuario, v_Evaluada,
      v_Fecha, COALESCE(p_Descripcion, ''), COALESCE(p_Observacion, ''), v_Tipo, 0, 0);
    SET v_Id = LAST_INSERT_ID();
  ELSE
    SET v_Estado = (SELECT Estado FROM Evaluacion WHERE Id_Evaluacion = v_Id);
    IF v_Estado = 0 THEN
      UPDATE Evaluacion SET Id_Usuario = p_Id_Usuario, Fecha_Evaluacion = v_Evaluada,
             Fecha_Contable = v_Fecha, Descripcion = COALESCE(p_Descripcion, ''), Observacion = COALESCE(p_Observacion, '')
       WHERE Id_Evaluacion = v_Id;
    END IF;
  END IF;
  IF v_Estado = 0 THEN
    CALL SP_EVAL_SEMBRAR(v_Id);
    INSERT INTO Detalle_Evaluacion_Cuenta (Id_Evaluacion, Id_Cuenta, Valor)
      SELECT v_Id, Id_Cuenta, Valor FROM Paso_Detalle_Evaluacion_Cuenta
       WHERE Id_Usuario = p_Id_Usuario AND Id_Evaluacion IN (0, v_Id) AND Id_Cuenta <> ''
    ON DUPLICATE KEY UPDATE Valor = VALUES(Valor);
    INSERT INTO Detalle_Evaluacion_Variable (Id_Evaluacion, Id_Variable, Valor)
      SELECT v_Id, Id_Variable, Valor FROM Paso_Detalle_Evaluacion_Variable
       WHERE Id_Usuario = p_Id_Usuario AND Id_Evaluacion IN (0, v_Id) AND Id_Variable <> ''
    ON DUPLICATE KEY UPDATE Valor = VALUES(Valor);
    DELETE FROM Paso_Detalle_Evaluacion_Cuenta WHERE Id_Usuario = p_Id_Usuario AND Id_Evaluacion IN (0, v_Id);
    DELETE FROM Paso_Detalle_Evaluacion_Variable WHERE Id_Usuario = p_Id_Usuario AND Id_Evaluacion IN (0, v_Id);
  END IF;
  SELECT v_Id AS Id_Evaluacion;
END $$

DROP PROCEDURE IF EXISTS SP_CALCULA_VARIABLE_PERIODO_ANTERIOR $$
CREATE PROCEDURE SP_CALCULA_VARIABLE_PERIODO_ANTERIOR(IN p_Id_Evaluacion BIGINT)
BEGIN
  CALL SP_EVAL_PERIODO(p_Id_Evaluacion);
  SELECT Codigo AS VarPeriodo, Valor FROM tmp_eval_periodo ORDER BY Codigo;
END $$

-- Stores and returns the extra variables (averaged, accumulated, global) of the evaluation; the
-- program runs it after storing the temporary variables, which an average may take.
DROP PROCEDURE IF EXISTS SP_CALCULA_VARIABLE_PROMEDIOS $$
CREATE PROCEDURE SP_CALCULA_VARIABLE_PROMEDIOS(IN p_Id_Evaluacion BIGINT)
BEGIN
  CALL SP_EVAL_EXTRAS(p_Id_Evaluacion);
  SELECT Id_Variable_Extra AS Variable, Valor FROM Detalle_Evaluacion_Variable_Extra
   WHERE Id_Evaluacion = p_Id_Evaluacion ORDER BY Id_Variable_Extra;
END $$

-- The traffic light of every indicator of the evaluation, after the program has stored the
-- values of the base indicators: questions from their answers, base indicators from their
-- ranges, then the derived ones level by level, deepest first. (Id_Usuario is the caller's.)
DROP PROCEDURE IF EXISTS SP_GENERA_ANALISIS $$
CREATE PROCEDURE SP_GENERA_ANALISIS(IN p_Id_Evaluacion BIGINT, IN p_Id_Usuario INT)
BEGIN
  DECLARE v_Id_Plantilla INT DEFAULT (SELECT Id_Plantilla FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  DECLARE v_Id_Pais INT DEFAULT (SELECT Id_Pais FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  DECLARE v_Nivel INT;
  UPDATE Detalle_Evaluacion_Indicador D
    JOIN Indicador I ON I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.Id_Indicador = D.Id_Indicador
     SET D.ResultadoIndicador = IF(I.Tipo = 0, IF(D.Respuesta <> 0, 'Ok', ''), ''), D.Rojos = 0, D.Amarillos = 0, D.Verdes = 0
   WHERE D.Id_Evaluacion = p_Id_Evaluacion AND (I.Tipo <> 0 OR I.TipoRango = 1);
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_rango;
  CREATE TEMPORARY TABLE tmp_eval_rango (Id_Indicador VARCHAR(50) NOT NULL, K INT NOT NULL,
    Op1 INT, A1 DOUBLE, L1 INT, Op2 INT, A2 DOUBLE, L2 INT, Op3 INT, A3 DOUBLE, L3 INT, Op4 INT, A4 DOUBLE);
  INSERT INTO tmp_eval_rango
    SELECT I.Id_Indicador, 0, I.R0_Opcomparacion1, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R0_Valor1, I.R0_Respuesta1, I.R0_Variable1), I.R0_Oplogico1,
           I.R0_Opcomparacion2, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R0_Valor2, I.R0_Respuesta2, I.R0_Variable2), IF(I.Tipo = 0, I.R0_Oplogico2, 2),
           I.R0_Opcomparacion3, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R0_Valor3, I.R0_Respuesta3, I.R0_Variable3), IF(I.Tipo = 0, I.R0_Oplogico3, 2),
           I.R0_Opcomparacion4, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R0_Valor4, I.R0_Respuesta4, I.R0_Variable4)
      FROM Indicador I WHERE I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.R0_Usar = 1
    UNION ALL
    SELECT I.Id_Indicador, 1, I.R1_Opcomparacion1, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R1_Valor1, I.R1_Respuesta1, I.R1_Variable1), I.R1_Oplogico1,
           I.R1_Opcomparacion2, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R1_Valor2, I.R1_Respuesta2, I.R1_Variable2), IF(I.Tipo = 0, I.R1_Oplogico2, 2),
           I.R1_Opcomparacion3, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R1_Valor3, I.R1_Respuesta3, I.R1_Variable3), IF(I.Tipo = 0, I.R1_Oplogico3, 2),
           I.R1_Opcomparacion4, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R1_Valor4, I.R1_Respuesta4, I.R1_Variable4)
      FROM Indicador I WHERE I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.R1_Usar = 1
    UNION ALL
    SELECT I.Id_Indicador, 2, I.R2_Opcomparacion1, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R2_Valor1, I.R2_Respuesta1, I.R2_Variable1), I.R2_Oplogico1,
           I.R2_Opcomparacion2, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R2_Valor2, I.R2_Respuesta2, I.R2_Variable2), IF(I.Tipo = 0, I.R2_Oplogico2, 2),
           I.R2_Opcomparacion3, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R2_Valor3, I.R2_Respuesta3, I.R2_Variable3), IF(I.Tipo = 0, I.R2_Oplogico3, 2),
           I.R2_Opcomparacion4, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R2_Valor4, I.R2_Respuesta4, I.R2_Variable4)
      FROM Indicador I WHERE I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.R2_Usar = 1
    UNION ALL
    SELECT I.Id_Indicador, 3, I.R3_Opcomparacion1, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R3_Valor1, I.R3_Respuesta1, I.R3_Variable1), I.R3_Oplogico1,
           I.R3_Opcomparacion2, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R3_Valor2, I.R3_Respuesta2, I.R3_Variable2), IF(I.Tipo = 0, I.R3_Oplogico2, 2),
           I.R3_Opcomparacion3, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R3_Valor3, I.R3_Respuesta3, I.R3_Variable3), IF(I.Tipo = 0, I.R3_Oplogico3, 2),
           I.R3_Opcomparacion4, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R3_Valor4, I.R3_Respuesta4, I.R3_Variable4)
      FROM Indicador I WHERE I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.R3_Usar = 1
    UNION ALL
    SELECT I.Id_Indicador, 4, I.R4_Opcomparacion1, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R4_Valor1, I.R4_Respuesta1, I.R4_Variable1), I.R4_Oplogico1,
           I.R4_Opcomparacion2, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R4_Valor2, I.R4_Respuesta2, I.R4_Variable2), IF(I.Tipo = 0, I.R4_Oplogico2, 2),
           I.R4_Opcomparacion3, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R4_Valor3, I.R4_Respuesta3, I.R4_Variable3), IF(I.Tipo = 0, I.R4_Oplogico3, 2),
           I.R4_Opcomparacion4, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R4_Valor4, I.R4_Respuesta4, I.R4_Variable4)
      FROM Indicador I WHERE I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.R4_Usar = 1
    UNION ALL
    SELECT I.Id_Indicador, 5, I.R5_Opcomparacion1, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R5_Valor1, I.R5_Respuesta1, I.R5_Variable1), I.R5_Oplogico1,
           I.R5_Opcomparacion2, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R5_Valor2, I.R5_Respuesta2, I.R5_Variable2), IF(I.Tipo = 0, I.R5_Oplogico2, 2),
           I.R5_Opcomparacion3, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R5_Valor3, I.R5_Respuesta3, I.R5_Variable3), IF(I.Tipo = 0, I.R5_Oplogico3, 2),
           I.R5_Opcomparacion4, FN_EVAL_OPERANDO(p_Id_Evaluacion, I.Tipo, I.TipoRango, I.R5_Valor4, I.R5_Respuesta4, I.R5_Variable4)
      FROM Indicador I WHERE I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.R5_Usar = 1;
  CALL SP_EVAL_SEMAFORO(p_Id_Evaluacion, v_Id_Plantilla, v_Id_Pais, -1);
  SET v_Nivel = (SELECT MAX(Nivel) FROM Indicador WHERE Id_Plantilla = v_Id_Plantilla AND Id_Pais = v_Id_Pais AND Tipo <> 0);
  WHILE v_Nivel >= 0 DO
    UPDATE Detalle_Evaluacion_Indicador D
      JOIN Indicador I ON I.Id_Plantilla = v_Id_Plantilla AND I.Id_Pais = v_Id_Pais AND I.Id_Indicador = D.Id_Indicador
      JOIN (SELECT G.Codigo,
                   SUM(GREATEST(CASE C.EstadoSemaforo WHEN 0 THEN G.Ponderacion0 WHEN 1 THEN G.Ponderacion1
                     WHEN 2 THEN G.Ponderacion2 WHEN 3 THEN G.Ponderacion3 WHEN 4 THEN G.Ponderacion4
                     WHEN 5 THEN G.Ponderacion5 ELSE 0 END, 0)) AS Suma,
                   SUM(C.EstadoSemaforo IN (0, 1)) AS Rojos, SUM(C.EstadoSemaforo IN (2, 3)) AS Amarillos,
                   SUM(C.EstadoSemaforo IN (4, 5)) AS Verdes
              FROM Ponderacion_Indicador G
              JOIN Detalle_Evaluacion_Indicador C ON C.Id_Evaluacion = p_Id_Evaluacion AND C.Id_Indicador = G.Codigo_Ind
             WHERE G.Id_Plantilla = v_Id_Plantilla AND G.Id_Pais = v_Id_Pais
             GROUP BY G.Codigo) S ON S.Codigo = D.Id_Indicador
       SET D.Valor = S.Suma, D.Rojos = S.Rojos, D.Amarillos = S.Amarillos, D.Verdes = S.Verdes, D.ResultadoIndicador = 'Ok'
     WHERE D.Id_Evaluacion = p_Id_Evaluacion AND I.Tipo <> 0 AND I.Nivel = v_Nivel;
    CALL SP_EVAL_SEMAFORO(p_Id_Evaluacion, v_Id_Plantilla, v_Id_Pais, v_Nivel);
    SET v_Nivel = v_Nivel - 1;
  END WHILE;
END $$

-- The indicators of the modules (level 2) under the first-level indicator SubTipo + 1 (0 risk,
-- 1 management): label (Descrip1 & Descrip2), module name, code.
DROP PROCEDURE IF EXISTS SP_CARGA_INDICES_EVALUACION $$
CREATE PROCEDURE SP_CARGA_INDICES_EVALUACION(IN p_Id_Evaluacion BIGINT, IN p_SubTipo INT)
BEGIN
  SELECT CONCAT(H.Id_Indicador, '.-') AS Descrip1, H.Descripcion AS Descrip2, M.Descripcion AS Descrip3,
         H.Id_Indicador AS Descrip4
    FROM Evaluacion E
    JOIN Indicador M ON M.Id_Plantilla = E.Id_Plantilla AND M.Id_Pais = E.Id_Pais AND M.Nivel = 2
     AND M.Nivel1 = p_SubTipo + 1
    JOIN Indicador H ON H.Id_Plantilla = E.Id_Plantilla AND H.Id_Pais = E.Id_Pais AND H.Nivel = 3
     AND H.Nivel1 = M.Nivel1 AND H.Nivel2 = M.Nivel2
   WHERE E.Id_Evaluacion = p_Id_Evaluacion
   ORDER BY M.Nivel2, H.Nivel3;
END $$

-- The indicators of the module (levels 3 and 4 below the same level-2 indicator) of the given
-- one, each parent before its children.
DROP PROCEDURE IF EXISTS SP_CARGA_INDICADORES_PARA_ARBOL $$
CREATE PROCEDURE SP_CARGA_INDICADORES_PARA_ARBOL(IN p_Id_Evaluacion BIGINT, IN p_Id_Indicador VARCHAR(50))
BEGIN
  SELECT H.Id_Indicador, H.Descripcion, H.Nivel1, H.Nivel2, H.Nivel3, H.Nivel4, H.Nivel
    FROM Evaluacion E
    JOIN Indicador P ON P.Id_Plantilla = E.Id_Plantilla AND P.Id_Pais = E.Id_Pais AND P.Id_Indicador = p_Id_Indicador
    JOIN Indicador H ON H.Id_Plantilla = E.Id_Plantilla AND H.Id_Pais = E.Id_Pais AND H.Nivel1 = P.Nivel1
     AND H.Nivel2 = P.Nivel2 AND H.Nivel2 <> 0 AND H.Nivel3 <> 0
   WHERE E.Id_Evaluacion = p_Id_Evaluacion
   ORDER BY H.Nivel3, H.Nivel4;
END $$

-- The template's questions (base indicators of TipoRango 1) with the answer and note stored in
-- the evaluation (none for evaluation 0); Conjunto_Respuestas lists the answer ids its ranges use.
DROP PROCEDURE IF EXISTS SP_LISTADO_PREGUNTAS_NET $$
CREATE PROCEDURE SP_LISTADO_PREGUNTAS_NET(IN p_Id_Evaluacion BIGINT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_respuestas;
  CREATE TEMPORARY TABLE tmp_eval_respuestas
    SELECT Id_Indicador, ELT(S.seq, R0_Respuesta1, R0_Respuesta2, R0_Respuesta3, R0_Respuesta4, R1_Respuesta1,
             R1_Respuesta2, R1_Respuesta3, R1_Respuesta4, R2_Respuesta1, R2_Respuesta2, R2_Respuesta3, R2_Respuesta4,
             R3_Respuesta1, R3_Respuesta2, R3_Respuesta3, R3_Respuesta4, R4_Respuesta1, R4_Respuesta2, R4_Respuesta3,
             R4_Respuesta4, R5_Respuesta1, R5_Respuesta2, R5_Respuesta3, R5_Respuesta4) AS Id
      FROM Indicador JOIN seq_1_to_24 S
     WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
       AND ELT((S.seq + 3) DIV 4, R0_Usar, R1_Usar, R2_Usar, R3_Usar, R4_Usar, R5_Usar) = 1;
  SELECT I.Id_Indicador, I.Descripcion, I.Pregunta, COALESCE(R.Descripcion, '') AS Descrip_Respuesta,
         COALESCE((SELECT CONCAT(GROUP_CONCAT(DISTINCT X.Id ORDER BY X.Id SEPARATOR ','), ',') FROM tmp_eval_respuestas X
                    WHERE X.Id_Indicador = I.Id_Indicador AND X.Id > 0), '') AS Conjunto_Respuestas,
         COALESCE(D.Nota, '') AS NotaAux, COALESCE(D.Respuesta, 0) AS Respuesta
    FROM Indicador I
    LEFT JOIN Detalle_Evaluacion_Indicador D ON D.Id_Evaluacion = p_Id_Evaluacion AND D.Id_Indicador = I.Id_Indicador
    LEFT JOIN Respuesta R ON R.Id_Plantilla = I.Id_Plantilla AND R.Id_Pais = I.Id_Pais AND R.Id_Respuesta = D.Respuesta
   WHERE I.Id_Plantilla = p_Id_Plantilla AND I.Id_Pais = p_Id_Pais AND I.Tipo = 0 AND I.TipoRango = 1
   ORDER BY I.Nivel1, I.Nivel2, I.Nivel3, I.Nivel4, I.Id_Indicador;
END $$

DROP PROCEDURE IF EXISTS SP_CARGA_DATOS_EVALUACION $$
CREATE PROCEDURE SP_CARGA_DATOS_EVALUACION(IN p_Id_Evaluacion BIGINT, IN p_Id_Pais INT)
BEGIN
  SELECT E.Descripcion, E.Observacion, E.Fecha_Evaluacion, E.Fecha_Contable,
         COALESCE(I.Descripcion, E.Descripcion) AS NombreInstitucion, E.Id_Institucion,
         COALESCE(P.Descripcion, '') AS Plantilla, COALESCE(U.Nombre, '') AS Usuario, E.Id_Plantilla
    FROM Evaluacion E
    LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
    LEFT JOIN Plantilla P ON P.Id_Pais = E.Id_Pais AND P.Id_Plantilla = E.Id_Plantilla
    LEFT JOIN Usuario U ON U.Id_Pais = E.Id_Pais AND U.Id_Usuario = E.Id_Usuario
   WHERE E.Id_Evaluacion = p_Id_Evaluacion AND E.Id_Pais = p_Id_Pais;
END $$

-- The institution's evaluation of that month on the template, if any (country before template).
DROP PROCEDURE IF EXISTS SP_VALIDA_EVALUACION $$
CREATE PROCEDURE SP_VALIDA_EVALUACION(IN p_Id_Institucion INT, IN p_Fecha_Contable VARCHAR(40), IN p_Id_Pais INT,
  IN p_Id_Plantilla INT)
BEGIN
  SELECT Id_Evaluacion, Estado FROM Evaluacion
   WHERE Id_Institucion = p_Id_Institucion AND Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla
     AND FN_EVAL_MESES(Fecha_Contable) = FN_EVAL_MESES(FN_MANT_FECHA(p_Fecha_Contable))
   ORDER BY Id_Evaluacion;
END $$

-- The institution's last evaluation before the date's month (the last one of all for an empty
-- date), with the month after it.
DROP PROCEDURE IF EXISTS SP_BUSCA_EVALUACION_ANTERIOR $$
CREATE PROCEDURE SP_BUSCA_EVALUACION_ANTERIOR(IN p_Fecha_Contable VARCHAR(40), IN p_Id_Institucion INT,
  IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT Id_Evaluacion, Fecha_Contable, CAST(LAST_DAY(Fecha_Contable + INTERVAL 1 MONTH) AS DATETIME) AS FECHA_MAS_UN_MES
    FROM Evaluacion
   WHERE Id_Institucion = p_Id_Institucion AND Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
     AND Id_Tipo_Evaluacion = 1
     AND FN_EVAL_MESES(Fecha_Contable) < COALESCE(FN_EVAL_MESES(FN_MANT_FECHA(NULLIF(TRIM(p_Fecha_Contable), ''))), 2147483647)
   ORDER BY Fecha_Contable DESC, Id_Evaluacion DESC LIMIT 1;
END $$

-- The institution's evaluations of a type, newest first, as month name and year.
DROP PROCEDURE IF EXISTS SP_LISTA_FECHA_EVALUACION_INSTITUCION $$
CREATE PROCEDURE SP_LISTA_FECHA_EVALUACION_INSTITUCION(IN p_Id_Institucion INT, IN p_Id_Plantilla INT,
  IN p_Id_Pais INT, IN p_Id_Tipo_Evaluacion INT, IN p_Id_Usuario INT)
BEGIN
  SELECT Id_Evaluacion, FN_EVAL_MES(MONTH(Fecha_Contable)) AS Mes, YEAR(Fecha_Contable) AS `Año`
    FROM Evaluacion
   WHERE Id_Institucion = p_Id_Institucion AND Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
     AND (p_Id_Tipo_Evaluacion = 0 OR Id_Tipo_Evaluacion = p_Id_Tipo_Evaluacion)
     AND FN_EVAL_VISIBLE(p_Id_Usuario, p_Id_Pais, Id_Institucion)
   ORDER BY Fecha_Contable DESC, Id_Evaluacion DESC;
END $$

-- The months with evaluations on the template, newest first: Fecha yyyymm, month name, year.
DROP PROCEDURE IF EXISTS SP_LISTADO_FECHA_EVALUACION $$
CREATE PROCEDURE SP_LISTADO_FECHA_EVALUACION(IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT DISTINCT YEAR(Fecha_Contable) * 100 + MONTH(Fecha_Contable) AS Fecha,
         FN_EVAL_MES(MONTH(Fecha_Contable)) AS Mes, YEAR(Fecha_Contable) AS `Año`
    FROM Evaluacion WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
   ORDER BY Fecha DESC;
END $$

-- The evaluations the user may see. Filters: 0 = all; Estado and VistoBueno 1 = open / without
-- approval, 2 = closed / approved.
DROP PROCEDURE IF EXISTS SP_MUESTRA_EVALUACION $$
CREATE PROCEDURE SP_MUESTRA_EVALUACION(IN p_Id_Tipo_Evaluacion INT, IN p_Id_Usuario INT, IN p_Id_Pais INT,
  IN p_Estado INT, IN p_Anno INT, IN p_Mes INT, IN p_Id_Tipo_Cooperativa INT, IN p_Id_Federacion INT,
  IN p_VistoBueno INT, IN p_Id_Plantilla INT, IN p_Id_Tipo_Institucion INT)
BEGIN
  SELECT E.Id_Evaluacion, E.Descripcion, E.Fecha_Contable AS Fecha,
         COALESCE(I.Descripcion, E.Descripcion) AS Institucion_Descripcion, E.Id_Plantilla,
         IF(E.Estado = 1, 'Cerrada', 'Abierta') AS Texto_Estado, COALESCE(T.Descripcion, '') AS Tipo_Institucion,
         IF(E.VistoBueno = 1, 'Con visto bueno', 'Sin visto bueno') AS Texto_VistoBueno, E.Estado, E.VistoBueno,
         E.Id_Institucion, ROW_NUMBER() OVER (ORDER BY E.Fecha_Contable DESC, E.Id_Evaluacion DESC) AS Contador,
         COALESCE(P.Id_Tipo_Cuadratura, 0) AS Id_Tipo_Cuadratura
    FROM Evaluacion E
    LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
    LEFT JOIN Tipo_Institucion T ON T.Id_Tipo_Institucion = I.Id_Tipo_Institucion
    LEFT JOIN Plantilla P ON P.Id_Pais = E.Id_Pais AND P.Id_Plantilla = E.Id_Plantilla
   WHERE E.Id_Pais = p_Id_Pais
     AND (p_Id_Tipo_Evaluacion = 0 OR E.Id_Tipo_Evaluacion = p_Id_Tipo_Evaluacion)
     AND (p_Estado = 0 OR E.Estado = p_Estado - 1)
     AND (p_Anno = 0 OR YEAR(E.Fecha_Contable) = p_Anno) AND (p_Mes = 0 OR MONTH(E.Fecha_Contable) = p_Mes)
     AND (p_Id_Tipo_Cooperativa = 0 OR I.Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa)
     AND (p_Id_Federacion = 0 OR I.Id_Federacion = p_Id_Federacion OR I.Id_Institucion = p_Id_Federacion)
     AND (p_VistoBueno = 0 OR E.VistoBueno = p_VistoBueno - 1)
     AND (p_Id_Plantilla = 0 OR E.Id_Plantilla = p_Id_Plantilla)
     AND (p_Id_Tipo_Institucion = 0 OR I.Id_Tipo_Institucion = p_Id_Tipo_Institucion)
     AND FN_EVAL_VISIBLE(p_Id_Usuario, p_Id_Pais, E.Id_Institucion)
   ORDER BY E.Fecha_Contable DESC, E.Id_Evaluacion DESC;
END $$

-- One indicator over the evaluation's periods, newest first, at most 12: the evaluation and the
-- earlier ones of the same institution and type. Each period carries the average of the
-- indicator over the evaluations of that month of the given type (0: the evaluation's), for the
-- whole sector and for the institution's cooperative type, with the institutions averaged.
DROP PROCEDURE IF EXISTS SP_MUESTRA_ANALISIS_NET $$
CREATE PROCEDURE SP_MUESTRA_ANALISIS_NET(IN p_Id_Evaluacion BIGINT, IN p_Id_Tipo_Evaluacion INT, IN p_Id_Indicador VARCHAR(50))
BEGIN
  DECLARE v_Tipo INT DEFAULT (SELECT Id_Tipo_Evaluacion FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion);
  DECLARE v_Id_Tipo_Cooperativa INT DEFAULT COALESCE((SELECT I.Id_Tipo_Cooperativa FROM Evaluacion E
    JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion WHERE E.Id_Evaluacion = p_Id_Evaluacion), 0);
  IF p_Id_Tipo_Evaluacion > 0 THEN SET v_Tipo = p_Id_Tipo_Evaluacion; END IF;
  CALL SP_EVAL_PREVIAS(p_Id_Evaluacion);
  INSERT INTO tmp_eval_previas SELECT Id_Evaluacion, FN_EVAL_MESES(Fecha_Contable) FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion;
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_promedio;
  CREATE TEMPORARY TABLE tmp_eval_promedio (Meses INT NOT NULL, Sector INT NOT NULL, Promedio DOUBLE, Inst TEXT)
    SELECT FN_EVAL_MESES(A.Fecha_Contable) AS Meses, S.Sector, AVG(DA.Valor) AS Promedio,
           GROUP_CONCAT(DISTINCT COALESCE(IA.Descripcion, A.Descripcion) ORDER BY COALESCE(IA.Descripcion, A.Descripcion) SEPARATOR '\r\n') AS Inst
      FROM Evaluacion E
      JOIN Evaluacion A ON A.Id_Pais = E.Id_Pais AND A.Id_Plantilla = E.Id_Plantilla AND A.Id_Tipo_Evaluacion = v_Tipo
      JOIN Detalle_Evaluacion_Indicador DA ON DA.Id_Evaluacion = A.Id_Evaluacion AND DA.Id_Indicador = p_Id_Indicador
       AND DA.ResultadoIndicador = 'Ok'
      LEFT JOIN Institucion IA ON IA.Id_Pais = A.Id_Pais AND IA.Id_Institucion = A.Id_Institucion
      JOIN (SELECT 0 AS Sector UNION ALL SELECT 1) S ON S.Sector = 0 OR COALESCE(IA.Id_Tipo_Cooperativa, 0) = v_Id_Tipo_Cooperativa
     WHERE E.Id_Evaluacion = p_Id_Evaluacion
     GROUP BY FN_EVAL_MESES(A.Fecha_Contable), S.Sector;
  SELECT I.Id_Indicador, I.Descripcion, I.Comentario, D.Valor, D.EstadoSemaforo, I.Nivel1, I.Nivel2, I.Nivel3,
         I.Nivel4, I.Tipo, I.Subtipo, COALESCE(G.Promedio, 0) AS Promedio_General,
         COALESCE(T.Promedio, 0) AS Promedio_Sector, I.TipoRango, COALESCE(R.Descripcion, '') AS Texto_Respuesta,
         COALESCE(G.Inst, '') AS Inst_Prom_Sector, COALESCE(T.Inst, '') AS Inst_Prom_Tipo_Institucion,
         CONCAT(FN_EVAL_MES(MONTH(E.Fecha_Contable)), ' ', YEAR(E.Fecha_Contable)) AS Fecha_Formato,
         I.Rango1 AS RANGO_VERDE1, I.Rango2 AS RANGO_VERDE2, D.Nota, D.TextoSemaforo
    FROM (SELECT Id_Evaluacion, Meses FROM tmp_eval_previas ORDER BY Meses DESC LIMIT 12) H
    JOIN Evaluacion E ON E.Id_Evaluacion = H.Id_Evaluacion
    JOIN Detalle_Evaluacion_Indicador D ON D.Id_Evaluacion = E.Id_Evaluacion AND D.Id_Indicador = p_Id_Indicador
    JOIN Indicador I ON I.Id_Plantilla = E.Id_Plantilla AND I.Id_Pais = E.Id_Pais AND I.Id_Indicador = p_Id_Indicador
    LEFT JOIN Respuesta R ON R.Id_Plantilla = E.Id_Plantilla AND R.Id_Pais = E.Id_Pais AND R.Id_Respuesta = D.Respuesta
     AND I.TipoRango = 1
    LEFT JOIN tmp_eval_promedio G ON G.Meses = H.Meses AND G.Sector = 0
    LEFT JOIN tmp_eval_promedio T ON T.Meses = H.Meses AND T.Sector = 1
   ORDER BY H.Meses DESC;
END $$

-- Opens a closed evaluation or closes an open one; an approved one keeps its state. Numero 0 when
-- the state changed (Texto1 the new state), 1 when not; Texto2..4 name the evaluation.
DROP PROCEDURE IF EXISTS SP_CAMBIA_ESTADO_EVALUACION $$
CREATE PROCEDURE SP_CAMBIA_ESTADO_EVALUACION(IN p_Id_Evaluacion BIGINT)
BEGIN
  DECLARE v_Cambio INT;
  UPDATE Evaluacion SET Estado = IF(Estado = 1, 0, 1) WHERE Id_Evaluacion = p_Id_Evaluacion AND VistoBueno = 0;
  SET v_Cambio = ROW_COUNT();
  SELECT IF(v_Cambio > 0, 0, 1) AS Numero,
         CASE WHEN v_Cambio = 0 THEN 'La evaluacion tiene visto bueno: no cambia de estado'
              WHEN E.Estado = 1 THEN 'Evaluacion cerrada' ELSE 'Evaluacion abierta' END AS Texto1,
         E.Descripcion AS Texto2, COALESCE(I.Descripcion, '') AS Texto3,
         DATE_FORMAT(E.Fecha_Contable, '%d-%m-%Y') AS Texto4
    FROM Evaluacion E LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
   WHERE E.Id_Evaluacion = p_Id_Evaluacion;
END $$

-- Gives or takes away the approval of a closed evaluation.
DROP PROCEDURE IF EXISTS SP_CAMBIA_VISTOBUENO_EVALUACION $$
CREATE PROCEDURE SP_CAMBIA_VISTOBUENO_EVALUACION(IN p_Id_Evaluacion BIGINT)
BEGIN
  UPDATE Evaluacion SET VistoBueno = IF(VistoBueno = 1, 0, 1) WHERE Id_Evaluacion = p_Id_Evaluacion AND Estado = 1;
  SELECT CASE WHEN Estado <> 1 THEN 'La evaluacion debe estar cerrada para cambiar su visto bueno'
              WHEN VistoBueno = 1 THEN 'Evaluacion con visto bueno' ELSE 'Evaluacion sin visto bueno' END AS Texto1
    FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion;
END $$

-- Deletes the evaluation with all its detail and staging rows; the last statement counts the
-- evaluation itself, so a missing one gives 0 rows.
DROP PROCEDURE IF EXISTS SP_BORRA_EVALUACION $$
CREATE PROCEDURE SP_BORRA_EVALUACION(IN p_Id_Evaluacion BIGINT)
BEGIN
  DELETE FROM Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Detalle_Evaluacion_Variable WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Detalle_Evaluacion_VarTemp WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Detalle_Evaluacion_Variable_Extra WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Detalle_Evaluacion_Indicador WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Paso_Detalle_Evaluacion_Cuenta WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Paso_Detalle_Evaluacion_Variable WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Paso_Detalle_Evaluacion_VarTemp WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Paso_Detalle_Evaluacion_Indicador WHERE Id_Evaluacion = p_Id_Evaluacion;
  DELETE FROM Evaluacion WHERE Id_Evaluacion = p_Id_Evaluacion;
END $$

-- The template's evaluations of a month (yyyymm): TipoListado 0 only the approved ones, 1 all.
DROP PROCEDURE IF EXISTS SP_LISTADO_REEVALUACION $$
CREATE PROCEDURE SP_LISTADO_REEVALUACION(IN p_Fecha VARCHAR(40), IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_TipoListado INT)
BEGIN
  SELECT Id_Evaluacion FROM Evaluacion
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
     AND FN_EVAL_MESES(Fecha_Contable) = FN_EVAL_MESES(FN_MANT_FECHA(p_Fecha))
     AND (p_TipoListado = 1 OR VistoBueno = 1)
   ORDER BY Id_Evaluacion;
END $$

-- Calculates an existing evaluation again with the template as it is now (SP_EVAL_CALCULAR).
DROP PROCEDURE IF EXISTS SP_PROCESO_REEVALUACION $$
CREATE PROCEDURE SP_PROCESO_REEVALUACION(IN p_Id_Evaluacion BIGINT)
BEGIN
  CALL SP_EVAL_CALCULAR(p_Id_Evaluacion);
END $$

-- Institutions with an individual evaluation of that month on the template, which the user may
-- see; cooperative type and federation 0 = all.
DROP PROCEDURE IF EXISTS SP_LISTA_INSTITUCIONES_CONSOLIDACION $$
CREATE PROCEDURE SP_LISTA_INSTITUCIONES_CONSOLIDACION(IN p_Fecha_Contable VARCHAR(40), IN p_Id_Plantilla INT,
  IN p_Id_Pais INT, IN p_Id_Tipo_Cooperativa INT, IN p_Id_Federacion INT, IN p_Id_Usuario INT)
BEGIN
  SELECT DISTINCT I.Id_Institucion, I.Descripcion, I.Id_Federacion
    FROM Evaluacion E JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
   WHERE E.Id_Plantilla = p_Id_Plantilla AND E.Id_Pais = p_Id_Pais AND E.Id_Tipo_Evaluacion = 1
     AND FN_EVAL_MESES(E.Fecha_Contable) = FN_EVAL_MESES(FN_MANT_FECHA(p_Fecha_Contable))
     AND (p_Id_Tipo_Cooperativa = 0 OR I.Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa)
     AND (p_Id_Federacion = 0 OR I.Id_Federacion = p_Id_Federacion OR I.Id_Institucion = p_Id_Federacion)
     AND FN_EVAL_VISIBLE(p_Id_Usuario, p_Id_Pais, I.Id_Institucion)
   ORDER BY I.Descripcion, I.Id_Institucion;
END $$

-- One consolidated evaluation (type 2, institution 0) of the listed institutions ("5,12,13,")
-- at that month: their accounts and variables summed, calculated as an evaluation. Returns its
-- Id_Evaluacion, or no row when none of them has an evaluation then.
DROP PROCEDURE IF EXISTS SP_CREA_CONSOLIDACION $$
CREATE PROCEDURE SP_CREA_CONSOLIDACION(IN p_Descripcion VARCHAR(255), IN p_Fecha_Contable VARCHAR(40),
  IN p_Instituciones VARCHAR(4000), IN p_Id_Usuario INT, IN p_Id_Pais INT, IN p_Id_Plantilla INT,
  IN p_Descripcion_Tipo_Institucion VARCHAR(255))
BEGIN
  DECLARE v_Fecha DATETIME DEFAULT FN_MANT_FECHA(p_Fecha_Contable);
  DECLARE v_Lista VARCHAR(4000) DEFAULT REPLACE(REPLACE(COALESCE(p_Instituciones, ''), ' ', ''), ';', ',');
  DECLARE v_Nombres TEXT;
  DECLARE v_Id BIGINT DEFAULT 0;
  DROP TEMPORARY TABLE IF EXISTS tmp_eval_fuentes;
  CREATE TEMPORARY TABLE tmp_eval_fuentes (Id_Evaluacion BIGINT NOT NULL PRIMARY KEY)
    SELECT MAX(Id_Evaluacion) AS Id_Evaluacion FROM Evaluacion
     WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_Tipo_Evaluacion = 1
       AND FN_EVAL_MESES(Fecha_Contable) = FN_EVAL_MESES(v_Fecha) AND FIND_IN_SET(Id_Institucion, v_Lista) > 0
     GROUP BY Id_Institucion;
  IF EXISTS (SELECT 1 FROM tmp_eval_fuentes) THEN
    SET v_Nombres = (SELECT GROUP_CONCAT(I.Descripcion ORDER BY I.Descripcion SEPARATOR ', ')
                       FROM tmp_eval_fuentes F JOIN Evaluacion E ON E.Id_Evaluacion = F.Id_Evaluacion
                       JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion);
    INSERT INTO Evaluacion (Id_Pais, Id_Plantilla, Id_Institucion, Id_Usuario, Fecha_Evaluacion, Fecha_Contable,
      Descripcion, Observacion, Id_Tipo_Evaluacion, Estado, VistoBueno)
    VALUES (p_Id_Pais, p_Id_Plantilla, 0, p_Id_Usuario, NOW(), v_Fecha, COALESCE(p_Descripcion, ''),
      LEFT(CONCAT_WS(': ', NULLIF(p_Descripcion_Tipo_Institucion, ''), v_Nombres), 2000), 2, 0, 0);
    SET v_Id = LAST_INSERT_ID();
    INSERT INTO Detalle_Evaluacion_Cuenta (Id_Evaluacion, Id_Cuenta, Valor)
      SELECT v_Id, D.Id_Cuenta, SUM(D.Valor) FROM tmp_eval_fuentes F
        JOIN Detalle_Evaluacion_Cuenta D ON D.Id_Evaluacion = F.Id_Evaluacion GROUP BY D.Id_Cuenta;
    INSERT INTO Detalle_Evaluacion_Variable (Id_Evaluacion, Id_Variable, Valor)
      SELECT v_Id, D.Id_Variable, SUM(D.Valor) FROM tmp_eval_fuentes F
        JOIN Detalle_Evaluacion_Variable D ON D.Id_Evaluacion = F.Id_Evaluacion GROUP BY D.Id_Variable;
    CALL SP_EVAL_CALCULAR(v_Id);
  END IF;
  SELECT Id_Evaluacion FROM Evaluacion WHERE Id_Evaluacion = v_Id;
END $$

-- Evaluations of the country whose indicators failed ('Error') or were never calculated (a
-- base indicator with a formula without result, or one of the template without a row): one row
-- per evaluation and kind of fault, Descripcion naming the indicators.
DROP PROCEDURE IF EXISTS SP_VERIFICA_ERRORES_EVALUACIONES $$
CREATE PROCEDURE SP_VERIFICA_ERRORES_EVALUACIONES(IN p_Id_Pais INT)
BEGIN
  SELECT E.Id_Evaluacion, E.Fecha_Contable AS Fecha, COALESCE(I.Descripcion, E.Descripcion) AS InstDescip,
         X.Descripcion, E.Id_Plantilla, IF(E.Estado = 1, 'Cerrada', 'Abierta') AS TEstado,
         COALESCE(TC.Descripcion, '') AS TipDescrip, IF(E.VistoBueno = 1, 'Con visto bueno', 'Sin visto bueno') AS TVistoBueno
    FROM (SELECT D.Id_Evaluacion, CONCAT('Indicadores con error: ',
                 GROUP_CONCAT(D.Id_Indicador ORDER BY D.Id_Indicador SEPARATOR ', ')) AS Descripcion
            FROM Evaluacion E JOIN Detalle_Evaluacion_Indicador D ON D.Id_Evaluacion = E.Id_Evaluacion
           WHERE E.Id_Pais = p_Id_Pais AND D.ResultadoIndicador = 'Error' GROUP BY D.Id_Evaluacion
          UNION ALL
          SELECT E.Id_Evaluacion, CONCAT('Indicadores sin calcular: ',
                 GROUP_CONCAT(N.Id_Indicador ORDER BY N.Id_Indicador SEPARATOR ', '))
            FROM Evaluacion E
            JOIN Indicador N ON N.Id_Plantilla = E.Id_Plantilla AND N.Id_Pais = E.Id_Pais
            LEFT JOIN Detalle_Evaluacion_Indicador D ON D.Id_Evaluacion = E.Id_Evaluacion AND D.Id_Indicador = N.Id_Indicador
           WHERE E.Id_Pais = p_Id_Pais
             AND (D.Id_Indicador IS NULL OR (N.Tipo = 0 AND N.TipoRango <> 1 AND D.ResultadoIndicador = ''))
           GROUP BY E.Id_Evaluacion) X
    JOIN Evaluacion E ON E.Id_Evaluacion = X.Id_Evaluacion
    LEFT JOIN Institucion I ON I.Id_Pais = E.Id_Pais AND I.Id_Institucion = E.Id_Institucion
    LEFT JOIN Tipo_Cooperativa TC ON TC.Id_Tipo_Cooperativa = I.Id_Tipo_Cooperativa
   ORDER BY E.Fecha_Contable DESC, E.Id_Evaluacion;
END $$

-- How many of the template's variables the institution's evaluations take (those of every
-- cooperative type and of its own).
DROP PROCEDURE IF EXISTS SP_VALIDA_VARIABLES_MOSTRAR $$
CREATE PROCEDURE SP_VALIDA_VARIABLES_MOSTRAR(IN p_Id_Institucion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT COUNT(*) AS Numero FROM Variable V
    LEFT JOIN Institucion I ON I.Id_Pais = V.Id_Pais AND I.Id_Institucion = p_Id_Institucion
   WHERE V.Id_Plantilla = p_Id_Plantilla AND V.Id_Pais = p_Id_Pais
     AND (V.Id_Tipo_Cooperativa = 0 OR V.Id_Tipo_Cooperativa = I.Id_Tipo_Cooperativa);
END $$

DROP PROCEDURE IF EXISTS SP_LISTADO_VARIABLES_NUEVA_EVALUACION $$
CREATE PROCEDURE SP_LISTADO_VARIABLES_NUEVA_EVALUACION(IN p_Id_Institucion INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT V.Id_Variable, V.Descripcion FROM Variable V
    LEFT JOIN Institucion I ON I.Id_Pais = V.Id_Pais AND I.Id_Institucion = p_Id_Institucion
   WHERE V.Id_Plantilla = p_Id_Plantilla AND V.Id_Pais = p_Id_Pais
     AND (V.Id_Tipo_Cooperativa = 0 OR V.Id_Tipo_Cooperativa = I.Id_Tipo_Cooperativa)
   ORDER BY V.Id_Variable;
END $$

DROP PROCEDURE IF EXISTS SP_LISTADO_VARIABLES_CARGA_EVALUACION $$
CREATE PROCEDURE SP_LISTADO_VARIABLES_CARGA_EVALUACION(IN p_Id_Evaluacion BIGINT)
BEGIN
  SELECT D.Id_Variable, COALESCE(V.Descripcion, '') AS Descripcion, D.Valor
    FROM Detalle_Evaluacion_Variable D JOIN Evaluacion E ON E.Id_Evaluacion = D.Id_Evaluacion
    LEFT JOIN Variable V ON V.Id_Plantilla = E.Id_Plantilla AND V.Id_Pais = E.Id_Pais AND V.Id_Variable = D.Id_Variable
   WHERE D.Id_Evaluacion = p_Id_Evaluacion
   ORDER BY D.Id_Variable;
END $$

DELIMITER ;
