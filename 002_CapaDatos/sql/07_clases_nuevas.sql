-- Procedures of the data-layer classes IndicadorCD, UsuarioCD, VarAcumulado_CuentaCD and
-- ValidarCD, for MariaDB. Each takes its IN parameters in the order its CapaDatos caller passes
-- them and returns the columns that caller reads, none of them NULL.
--
-- The indicator tree: Nivel is an indicator's depth (1..4) and Nivel1..Nivel4 its position at
-- each depth, 0 below its own depth, so "N" & Nivel1 & Nivel2 ... is its key in the program's
-- trees. Positions among the children of one parent run 1..n without gaps; the procedures below
-- keep them so when indicators are added, moved or deleted.
SET NAMES utf8mb4;
DELIMITER $$

-- Adds p_Delta to the position at depth p_Nivel of the children of one parent (given by its
-- positions p_N1..p_N3) whose position lies in p_Desde..p_Hasta, together with everything below
-- them.
DROP PROCEDURE IF EXISTS SP_DESPLAZA_INDICADORES $$
CREATE PROCEDURE SP_DESPLAZA_INDICADORES(IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_Nivel INT,
  IN p_N1 INT, IN p_N2 INT, IN p_N3 INT, IN p_Desde INT, IN p_Hasta INT, IN p_Delta INT)
BEGIN
  UPDATE Indicador
     SET Nivel1 = Nivel1 + IF(p_Nivel = 1, p_Delta, 0), Nivel2 = Nivel2 + IF(p_Nivel = 2, p_Delta, 0),
         Nivel3 = Nivel3 + IF(p_Nivel = 3, p_Delta, 0), Nivel4 = Nivel4 + IF(p_Nivel = 4, p_Delta, 0)
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
     AND (p_Nivel < 2 OR Nivel1 = p_N1) AND (p_Nivel < 3 OR Nivel2 = p_N2) AND (p_Nivel < 4 OR Nivel3 = p_N3)
     AND CASE p_Nivel WHEN 1 THEN Nivel1 WHEN 2 THEN Nivel2 WHEN 3 THEN Nivel3 ELSE Nivel4 END
         BETWEEN p_Desde AND p_Hasta;
END $$

-- Place of a new indicator under p_Id_Indicador_Precedente (at depth 1 when there is no such
-- indicator) at position p_Orden, kept within 1..n+1. The children from that position on move
-- one place down to make room.
DROP PROCEDURE IF EXISTS SP_UBICA_INDICADOR_NUEVO $$
CREATE PROCEDURE SP_UBICA_INDICADOR_NUEVO(IN p_Id_Plantilla INT, IN p_Id_Pais INT,
  IN p_Id_Indicador_Precedente VARCHAR(50), IN p_Orden INT,
  OUT o_Nivel INT, OUT o_N1 INT, OUT o_N2 INT, OUT o_N3 INT, OUT o_N4 INT)
BEGIN
  DECLARE v_Hijos INT DEFAULT 0;
  SET o_Nivel = 0, o_N1 = 0, o_N2 = 0, o_N3 = 0, o_N4 = 0;
  SELECT Nivel, Nivel1, Nivel2, Nivel3, Nivel4 INTO o_Nivel, o_N1, o_N2, o_N3, o_N4
    FROM Indicador
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Id_Indicador = p_Id_Indicador_Precedente;
  IF o_Nivel >= 4 THEN
    SIGNAL SQLSTATE '45000' SET MESSAGE_TEXT = 'El indicador no admite otro nivel';
  END IF;
  SET o_Nivel = o_Nivel + 1;
  SELECT COUNT(*) INTO v_Hijos FROM Indicador
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Nivel = o_Nivel
     AND (o_Nivel < 2 OR Nivel1 = o_N1) AND (o_Nivel < 3 OR Nivel2 = o_N2) AND (o_Nivel < 4 OR Nivel3 = o_N3);
  SET p_Orden = LEAST(GREATEST(p_Orden, 1), v_Hijos + 1);
  CALL SP_DESPLAZA_INDICADORES(p_Id_Plantilla, p_Id_Pais, o_Nivel, o_N1, o_N2, o_N3, p_Orden, 999999, 1);
  CASE o_Nivel WHEN 1 THEN SET o_N1 = p_Orden; WHEN 2 THEN SET o_N2 = p_Orden;
               WHEN 3 THEN SET o_N3 = p_Orden; ELSE SET o_N4 = p_Orden; END CASE;
END $$

-- Moves an indicator, with everything below it, to position p_Orden (kept within 1..n) among
-- the children of its parent; the siblings in between move one place the other way.
DROP PROCEDURE IF EXISTS SP_ORDENA_INDICADOR $$
CREATE PROCEDURE SP_ORDENA_INDICADOR(IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_Id_Indicador VARCHAR(50),
  IN p_Orden INT)
BEGIN
  DECLARE v_Nivel, v_N1, v_N2, v_N3, v_N4, v_Pos, v_Hijos INT DEFAULT 0;
  SELECT Nivel, Nivel1, Nivel2, Nivel3, Nivel4 INTO v_Nivel, v_N1, v_N2, v_N3, v_N4
    FROM Indicador
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Id_Indicador = p_Id_Indicador;
  IF v_Nivel BETWEEN 1 AND 4 THEN
    SET v_Pos = CASE v_Nivel WHEN 1 THEN v_N1 WHEN 2 THEN v_N2 WHEN 3 THEN v_N3 ELSE v_N4 END;
    SELECT COUNT(*) INTO v_Hijos FROM Indicador
     WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Nivel = v_Nivel
       AND (v_Nivel < 2 OR Nivel1 = v_N1) AND (v_Nivel < 3 OR Nivel2 = v_N2) AND (v_Nivel < 4 OR Nivel3 = v_N3);
    SET p_Orden = LEAST(GREATEST(p_Orden, 1), v_Hijos);
    IF p_Orden <> v_Pos THEN
      -- The moved indicator waits at position -1 while its siblings shift.
      CALL SP_DESPLAZA_INDICADORES(p_Id_Plantilla, p_Id_Pais, v_Nivel, v_N1, v_N2, v_N3, v_Pos, v_Pos, -1 - v_Pos);
      IF p_Orden < v_Pos THEN
        CALL SP_DESPLAZA_INDICADORES(p_Id_Plantilla, p_Id_Pais, v_Nivel, v_N1, v_N2, v_N3, p_Orden, v_Pos - 1, 1);
      ELSE
        CALL SP_DESPLAZA_INDICADORES(p_Id_Plantilla, p_Id_Pais, v_Nivel, v_N1, v_N2, v_N3, v_Pos + 1, p_Orden, -1);
      END IF;
      CALL SP_DESPLAZA_INDICADORES(p_Id_Plantilla, p_Id_Pais, v_Nivel, v_N1, v_N2, v_N3, -1, -1, p_Orden + 1);
    END IF;
  END IF;
END $$

-- The template's indicators in tree order (every parent before its children), or only the one
-- whose code is p_Id_Indicador when it is not empty. Every column of the indicator is returned.
DROP PROCEDURE IF EXISTS SP_LISTADO_INDICADORES $$
CREATE PROCEDURE SP_LISTADO_INDICADORES(IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_Id_Indicador VARCHAR(50))
BEGIN
  SELECT * FROM Indicador
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
     AND (p_Id_Indicador = '' OR Id_Indicador = p_Id_Indicador)
   ORDER BY Nivel1, Nivel2, Nivel3, Nivel4;
END $$

-- The indicators that give a number: all but the questions (TipoRango 1), in tree order.
DROP PROCEDURE IF EXISTS SP_LISTADO_INDICADORES_NUMERICOS $$
CREATE PROCEDURE SP_LISTADO_INDICADORES_NUMERICOS(IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT Id_Indicador, Descripcion, Tipo, Nivel, Nivel1, Nivel2, Nivel3, Nivel4
    FROM Indicador
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND TipoRango <> 1
   ORDER BY Nivel1, Nivel2, Nivel3, Nivel4;
END $$

-- The modules of the evaluation's template for one kind of analysis: the second-level
-- indicators under first-level indicator p_Id_SubTipo + 1 (0 risk, 1 management), in order.
DROP PROCEDURE IF EXISTS SP_LISTADO_INDICADOR_MODULO $$
CREATE PROCEDURE SP_LISTADO_INDICADOR_MODULO(IN p_Id_Evaluacion BIGINT, IN p_Id_Pais INT, IN p_Id_SubTipo INT)
BEGIN
  SELECT I.Id_Indicador, I.Descripcion
    FROM Evaluacion E
    JOIN Indicador I ON I.Id_Pais = E.Id_Pais AND I.Id_Plantilla = E.Id_Plantilla
   WHERE E.Id_Evaluacion = p_Id_Evaluacion AND E.Id_Pais = p_Id_Pais
     AND I.Nivel = 2 AND I.Nivel1 = p_Id_SubTipo + 1
   ORDER BY I.Nivel2;
END $$

-- The formula of one indicator of the evaluation's template.
DROP PROCEDURE IF EXISTS SP_LISTADO_FORMULA_INDICADOR $$
CREATE PROCEDURE SP_LISTADO_FORMULA_INDICADOR(IN p_Id_Evaluacion BIGINT, IN p_Id_Indicador VARCHAR(50))
BEGIN
  SELECT I.Id_Indicador, I.Formula
    FROM Evaluacion E
    JOIN Indicador I ON I.Id_Pais = E.Id_Pais AND I.Id_Plantilla = E.Id_Plantilla
   WHERE E.Id_Evaluacion = p_Id_Evaluacion AND I.Id_Indicador = p_Id_Indicador;
END $$

-- Deletes an indicator with everything below it and the weightings of all of them; the
-- siblings after it move one place up.
DROP PROCEDURE IF EXISTS SP_BORRA_INDICADOR $$
CREATE PROCEDURE SP_BORRA_INDICADOR(IN p_Id_Indicador VARCHAR(50), IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  DECLARE v_Nivel, v_N1, v_N2, v_N3, v_N4, v_Pos INT DEFAULT 0;
  SELECT Nivel, Nivel1, Nivel2, Nivel3, Nivel4 INTO v_Nivel, v_N1, v_N2, v_N3, v_N4
    FROM Indicador
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Id_Indicador = p_Id_Indicador;
  IF v_Nivel BETWEEN 1 AND 4 THEN
    SET v_Pos = CASE v_Nivel WHEN 1 THEN v_N1 WHEN 2 THEN v_N2 WHEN 3 THEN v_N3 ELSE v_N4 END;
    DELETE P FROM Ponderacion_Indicador P
      JOIN Indicador I ON I.Id_Pais = P.Id_Pais AND I.Id_Plantilla = P.Id_Plantilla
           AND I.Id_Indicador IN (P.Codigo, P.Codigo_Ind)
     WHERE I.Id_Plantilla = p_Id_Plantilla AND I.Id_Pais = p_Id_Pais
       AND I.Nivel1 = v_N1 AND (v_Nivel < 2 OR I.Nivel2 = v_N2)
       AND (v_Nivel < 3 OR I.Nivel3 = v_N3) AND (v_Nivel < 4 OR I.Nivel4 = v_N4);
    DELETE FROM Indicador
     WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
       AND Nivel1 = v_N1 AND (v_Nivel < 2 OR Nivel2 = v_N2)
       AND (v_Nivel < 3 OR Nivel3 = v_N3) AND (v_Nivel < 4 OR Nivel4 = v_N4);
    CALL SP_DESPLAZA_INDICADORES(p_Id_Plantilla, p_Id_Pais, v_Nivel, v_N1, v_N2, v_N3, v_Pos + 1, 999999, -1);
  END IF;
END $$

-- Saves a base indicator (Tipo 0). p_Nuevo 1 adds it under p_Id_Indicador_Precedente at position
-- p_Orden, with a weighting row when that parent is a derived indicator; p_Nuevo 0 updates the
-- indicator p_Id_Indicador and moves it to position p_Orden.
DROP PROCEDURE IF EXISTS SP_GRABA_INDICADOR_BASE $$
CREATE PROCEDURE SP_GRABA_INDICADOR_BASE(IN p_Id_Indicador VARCHAR(50), IN p_Descripcion VARCHAR(255), IN p_Comentario VARCHAR(2000), IN p_Formula TEXT,
  IN p_Pregunta VARCHAR(1000), IN p_EstadoDef INT, IN p_TipoRango INT, IN p_R0_Usar INT,
  IN p_R0_Opcomparacion1 INT, IN p_R0_Valor1 VARCHAR(100), IN p_R0_Variable1 VARCHAR(50), IN p_R0_Respuesta1 INT,
  IN p_R0_Oplogico1 INT, IN p_R0_Opcomparacion2 INT, IN p_R0_Valor2 VARCHAR(100), IN p_R0_Variable2 VARCHAR(50),
  IN p_R0_Respuesta2 INT, IN p_R0_Oplogico2 INT, IN p_R0_Opcomparacion3 INT, IN p_R0_Valor3 VARCHAR(100),
  IN p_R0_Variable3 VARCHAR(50), IN p_R0_Respuesta3 INT, IN p_R0_Oplogico3 INT, IN p_R0_Opcomparacion4 INT,
  IN p_R0_Valor4 VARCHAR(100), IN p_R0_Variable4 VARCHAR(50), IN p_R0_Respuesta4 INT, IN p_R1_Usar INT,
  IN p_R1_Opcomparacion1 INT, IN p_R1_Valor1 VARCHAR(100), IN p_R1_Variable1 VARCHAR(50), IN p_R1_Respuesta1 INT,
  IN p_R1_Oplogico1 INT, IN p_R1_Opcomparacion2 INT, IN p_R1_Valor2 VARCHAR(100), IN p_R1_Variable2 VARCHAR(50),
  IN p_R1_Respuesta2 INT, IN p_R1_Oplogico2 INT, IN p_R1_Opcomparacion3 INT, IN p_R1_Valor3 VARCHAR(100),
  IN p_R1_Variable3 VARCHAR(50), IN p_R1_Respuesta3 INT, IN p_R1_Oplogico3 INT, IN p_R1_Opcomparacion4 INT,
  IN p_R1_Valor4 VARCHAR(100), IN p_R1_Variable4 VARCHAR(50), IN p_R1_Respuesta4 INT, IN p_R2_Usar INT,
  IN p_R2_Opcomparacion1 INT, IN p_R2_Valor1 VARCHAR(100), IN p_R2_Variable1 VARCHAR(50), IN p_R2_Respuesta1 INT,
  IN p_R2_Oplogico1 INT, IN p_R2_Opcomparacion2 INT, IN p_R2_Valor2 VARCHAR(100), IN p_R2_Variable2 VARCHAR(50),
  IN p_R2_Respuesta2 INT, IN p_R2_Oplogico2 INT, IN p_R2_Opcomparacion3 INT, IN p_R2_Valor3 VARCHAR(100),
  IN p_R2_Variable3 VARCHAR(50), IN p_R2_Respuesta3 INT, IN p_R2_Oplogico3 INT, IN p_R2_Opcomparacion4 INT,
  IN p_R2_Valor4 VARCHAR(100), IN p_R2_Variable4 VARCHAR(50), IN p_R2_Respuesta4 INT, IN p_R3_Usar INT,
  IN p_R3_Opcomparacion1 INT, IN p_R3_Valor1 VARCHAR(100), IN p_R3_Variable1 VARCHAR(50), IN p_R3_Respuesta1 INT,
  IN p_R3_Oplogico1 INT, IN p_R3_Opcomparacion2 INT, IN p_R3_Valor2 VARCHAR(100), IN p_R3_Variable2 VARCHAR(50),
  IN p_R3_Respuesta2 INT, IN p_R3_Oplogico2 INT, IN p_R3_Opcomparacion3 INT, IN p_R3_Valor3 VARCHAR(100),
  IN p_R3_Variable3 VARCHAR(50), IN p_R3_Respuesta3 INT, IN p_R3_Oplogico3 INT, IN p_R3_Opcomparacion4 INT,
  IN p_R3_Valor4 VARCHAR(100), IN p_R3_Variable4 VARCHAR(50), IN p_R3_Respuesta4 INT, IN p_R4_Usar INT,
  IN p_R4_Opcomparacion1 INT, IN p_R4_Valor1 VARCHAR(100), IN p_R4_Variable1 VARCHAR(50), IN p_R4_Respuesta1 INT,
  IN p_R4_Oplogico1 INT, IN p_R4_Opcomparacion2 INT, IN p_R4_Valor2 VARCHAR(100), IN p_R4_Variable2 VARCHAR(50),
  IN p_R4_Respuesta2 INT, IN p_R4_Oplogico2 INT, IN p_R4_Opcomparacion3 INT, IN p_R4_Valor3 VARCHAR(100),
  IN p_R4_Variable3 VARCHAR(50), IN p_R4_Respuesta3 INT, IN p_R4_Oplogico3 INT, IN p_R4_Opcomparacion4 INT,
  IN p_R4_Valor4 VARCHAR(100), IN p_R4_Variable4 VARCHAR(50), IN p_R4_Respuesta4 INT, IN p_R5_Usar INT,
  IN p_R5_Opcomparacion1 INT, IN p_R5_Valor1 VARCHAR(100), IN p_R5_Variable1 VARCHAR(50), IN p_R5_Respuesta1 INT,
  IN p_R5_Oplogico1 INT, IN p_R5_Opcomparacion2 INT, IN p_R5_Valor2 VARCHAR(100), IN p_R5_Variable2 VARCHAR(50),
  IN p_R5_Respuesta2 INT, IN p_R5_Oplogico2 INT, IN p_R5_Opcomparacion3 INT, IN p_R5_Valor3 VARCHAR(100),
  IN p_R5_Variable3 VARCHAR(50), IN p_R5_Respuesta3 INT, IN p_R5_Oplogico3 INT, IN p_R5_Opcomparacion4 INT,
  IN p_R5_Valor4 VARCHAR(100), IN p_R5_Variable4 VARCHAR(50), IN p_R5_Respuesta4 INT, IN p_Id_Plantilla INT,
  IN p_Id_Pais INT, IN p_Id_Indicador_Precedente VARCHAR(50), IN p_Orden INT, IN p_Nuevo INT,
  IN p_Rango1 DOUBLE, IN p_Rango2 DOUBLE)
BEGIN
  DECLARE v_Nivel, v_N1, v_N2, v_N3, v_N4 INT DEFAULT 0;
  IF p_Nuevo = 1 THEN
    CALL SP_UBICA_INDICADOR_NUEVO(p_Id_Plantilla, p_Id_Pais, p_Id_Indicador_Precedente, p_Orden,
                                  v_Nivel, v_N1, v_N2, v_N3, v_N4);
    INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Tipo, Nivel, Nivel1, Nivel2, Nivel3, Nivel4,
         Id_Indicador_Precedente,
         Descripcion, Comentario, Formula, Pregunta, EstadoDef, TipoRango,
         R0_Usar, R0_Opcomparacion1, R0_Valor1, R0_Variable1, R0_Respuesta1, R0_Oplogico1,
         R0_Opcomparacion2, R0_Valor2, R0_Variable2, R0_Respuesta2, R0_Oplogico2, R0_Opcomparacion3,
         R0_Valor3, R0_Variable3, R0_Respuesta3, R0_Oplogico3, R0_Opcomparacion4, R0_Valor4,
         R0_Variable4, R0_Respuesta4, R1_Usar, R1_Opcomparacion1, R1_Valor1, R1_Variable1,
         R1_Respuesta1, R1_Oplogico1, R1_Opcomparacion2, R1_Valor2, R1_Variable2, R1_Respuesta2,
         R1_Oplogico2, R1_Opcomparacion3, R1_Valor3, R1_Variable3, R1_Respuesta3, R1_Oplogico3,
         R1_Opcomparacion4, R1_Valor4, R1_Variable4, R1_Respuesta4, R2_Usar, R2_Opcomparacion1,
         R2_Valor1, R2_Variable1, R2_Respuesta1, R2_Oplogico1, R2_Opcomparacion2, R2_Valor2,
         R2_Variable2, R2_Respuesta2, R2_Oplogico2, R2_Opcomparacion3, R2_Valor3, R2_Variable3,
         R2_Respuesta3, R2_Oplogico3, R2_Opcomparacion4, R2_Valor4, R2_Variable4, R2_Respuesta4,
         R3_Usar, R3_Opcomparacion1, R3_Valor1, R3_Variable1, R3_Respuesta1, R3_Oplogico1,
         R3_Opcomparacion2, R3_Valor2, R3_Variable2, R3_Respuesta2, R3_Oplogico2, R3_Opcomparacion3,
         R3_Valor3, R3_Variable3, R3_Respuesta3, R3_Oplogico3, R3_Opcomparacion4, R3_Valor4,
         R3_Variable4, R3_Respuesta4, R4_Usar, R4_Opcomparacion1, R4_Valor1, R4_Variable1,
         R4_Respuesta1, R4_Oplogico1, R4_Opcomparacion2, R4_Valor2, R4_Variable2, R4_Respuesta2,
         R4_Oplogico2, R4_Opcomparacion3, R4_Valor3, R4_Variable3, R4_Respuesta3, R4_Oplogico3,
         R4_Opcomparacion4, R4_Valor4, R4_Variable4, R4_Respuesta4, R5_Usar, R5_Opcomparacion1,
         R5_Valor1, R5_Variable1, R5_Respuesta1, R5_Oplogico1, R5_Opcomparacion2, R5_Valor2,
         R5_Variable2, R5_Respuesta2, R5_Oplogico2, R5_Opcomparacion3, R5_Valor3, R5_Variable3,
         R5_Respuesta3, R5_Oplogico3, R5_Opcomparacion4, R5_Valor4, R5_Variable4, R5_Respuesta4,
         Rango1, Rango2)
    VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Indicador, 0, v_Nivel, v_N1, v_N2, v_N3, v_N4, p_Id_Indicador_Precedente,
         p_Descripcion, p_Comentario, p_Formula, p_Pregunta, p_EstadoDef, p_TipoRango,
         p_R0_Usar, p_R0_Opcomparacion1, p_R0_Valor1, p_R0_Variable1, p_R0_Respuesta1, p_R0_Oplogico1,
         p_R0_Opcomparacion2, p_R0_Valor2, p_R0_Variable2, p_R0_Respuesta2, p_R0_Oplogico2, p_R0_Opcomparacion3,
         p_R0_Valor3, p_R0_Variable3, p_R0_Respuesta3, p_R0_Oplogico3, p_R0_Opcomparacion4, p_R0_Valor4,
         p_R0_Variable4, p_R0_Respuesta4, p_R1_Usar, p_R1_Opcomparacion1, p_R1_Valor1, p_R1_Variable1,
         p_R1_Respuesta1, p_R1_Oplogico1, p_R1_Opcomparacion2, p_R1_Valor2, p_R1_Variable2, p_R1_Respuesta2,
         p_R1_Oplogico2, p_R1_Opcomparacion3, p_R1_Valor3, p_R1_Variable3, p_R1_Respuesta3, p_R1_Oplogico3,
         p_R1_Opcomparacion4, p_R1_Valor4, p_R1_Variable4, p_R1_Respuesta4, p_R2_Usar, p_R2_Opcomparacion1,
         p_R2_Valor1, p_R2_Variable1, p_R2_Respuesta1, p_R2_Oplogico1, p_R2_Opcomparacion2, p_R2_Valor2,
         p_R2_Variable2, p_R2_Respuesta2, p_R2_Oplogico2, p_R2_Opcomparacion3, p_R2_Valor3, p_R2_Variable3,
         p_R2_Respuesta3, p_R2_Oplogico3, p_R2_Opcomparacion4, p_R2_Valor4, p_R2_Variable4, p_R2_Respuesta4,
         p_R3_Usar, p_R3_Opcomparacion1, p_R3_Valor1, p_R3_Variable1, p_R3_Respuesta1, p_R3_Oplogico1,
         p_R3_Opcomparacion2, p_R3_Valor2, p_R3_Variable2, p_R3_Respuesta2, p_R3_Oplogico2, p_R3_Opcomparacion3,
         p_R3_Valor3, p_R3_Variable3, p_R3_Respuesta3, p_R3_Oplogico3, p_R3_Opcomparacion4, p_R3_Valor4,
         p_R3_Variable4, p_R3_Respuesta4, p_R4_Usar, p_R4_Opcomparacion1, p_R4_Valor1, p_R4_Variable1,
         p_R4_Respuesta1, p_R4_Oplogico1, p_R4_Opcomparacion2, p_R4_Valor2, p_R4_Variable2, p_R4_Respuesta2,
         p_R4_Oplogico2, p_R4_Opcomparacion3, p_R4_Valor3, p_R4_Variable3, p_R4_Respuesta3, p_R4_Oplogico3,
         p_R4_Opcomparacion4, p_R4_Valor4, p_R4_Variable4, p_R4_Respuesta4, p_R5_Usar, p_R5_Opcomparacion1,
         p_R5_Valor1, p_R5_Variable1, p_R5_Respuesta1, p_R5_Oplogico1, p_R5_Opcomparacion2, p_R5_Valor2,
         p_R5_Variable2, p_R5_Respuesta2, p_R5_Oplogico2, p_R5_Opcomparacion3, p_R5_Valor3, p_R5_Variable3,
         p_R5_Respuesta3, p_R5_Oplogico3, p_R5_Opcomparacion4, p_R5_Valor4, p_R5_Variable4, p_R5_Respuesta4,
         p_Rango1, p_Rango2);
    INSERT IGNORE INTO Ponderacion_Indicador (Id_Pais, Id_Plantilla, Codigo, Codigo_Ind)
      SELECT Id_Pais, Id_Plantilla, Id_Indicador, p_Id_Indicador FROM Indicador
       WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
         AND Id_Indicador = p_Id_Indicador_Precedente AND Tipo = 1;
  ELSE
    UPDATE Indicador
       SET Descripcion = p_Descripcion, Comentario = p_Comentario, Formula = p_Formula, Pregunta = p_Pregunta,
         EstadoDef = p_EstadoDef, TipoRango = p_TipoRango, R0_Usar = p_R0_Usar, R0_Opcomparacion1 = p_R0_Opcomparacion1,
         R0_Valor1 = p_R0_Valor1, R0_Variable1 = p_R0_Variable1, R0_Respuesta1 = p_R0_Respuesta1, R0_Oplogico1 = p_R0_Oplogico1,
         R0_Opcomparacion2 = p_R0_Opcomparacion2, R0_Valor2 = p_R0_Valor2, R0_Variable2 = p_R0_Variable2, R0_Respuesta2 = p_R0_Respuesta2,
         R0_Oplogico2 = p_R0_Oplogico2, R0_Opcomparacion3 = p_R0_Opcomparacion3, R0_Valor3 = p_R0_Valor3, R0_Variable3 = p_R0_Variable3,
         R0_Respuesta3 = p_R0_Respuesta3, R0_Oplogico3 = p_R0_Oplogico3, R0_Opcomparacion4 = p_R0_Opcomparacion4, R0_Valor4 = p_R0_Valor4,
         R0_Variable4 = p_R0_Variable4, R0_Respuesta4 = p_R0_Respuesta4, R1_Usar = p_R1_Usar, R1_Opcomparacion1 = p_R1_Opcomparacion1,
         R1_Valor1 = p_R1_Valor1, R1_Variable1 = p_R1_Variable1, R1_Respuesta1 = p_R1_Respuesta1, R1_Oplogico1 = p_R1_Oplogico1,
         R1_Opcomparacion2 = p_R1_Opcomparacion2, R1_Valor2 = p_R1_Valor2, R1_Variable2 = p_R1_Variable2, R1_Respuesta2 = p_R1_Respuesta2,
         R1_Oplogico2 = p_R1_Oplogico2, R1_Opcomparacion3 = p_R1_Opcomparacion3, R1_Valor3 = p_R1_Valor3, R1_Variable3 = p_R1_Variable3,
         R1_Respuesta3 = p_R1_Respuesta3, R1_Oplogico3 = p_R1_Oplogico3, R1_Opcomparacion4 = p_R1_Opcomparacion4, R1_Valor4 = p_R1_Valor4,
         R1_Variable4 = p_R1_Variable4, R1_Respuesta4 = p_R1_Respuesta4, R2_Usar = p_R2_Usar, R2_Opcomparacion1 = p_R2_Opcomparacion1,
         R2_Valor1 = p_R2_Valor1, R2_Variable1 = p_R2_Variable1, R2_Respuesta1 = p_R2_Respuesta1, R2_Oplogico1 = p_R2_Oplogico1,
         R2_Opcomparacion2 = p_R2_Opcomparacion2, R2_Valor2 = p_R2_Valor2, R2_Variable2 = p_R2_Variable2, R2_Respuesta2 = p_R2_Respuesta2,
         R2_Oplogico2 = p_R2_Oplogico2, R2_Opcomparacion3 = p_R2_Opcomparacion3, R2_Valor3 = p_R2_Valor3, R2_Variable3 = p_R2_Variable3,
         R2_Respuesta3 = p_R2_Respuesta3, R2_Oplogico3 = p_R2_Oplogico3, R2_Opcomparacion4 = p_R2_Opcomparacion4, R2_Valor4 = p_R2_Valor4,
         R2_Variable4 = p_R2_Variable4, R2_Respuesta4 = p_R2_Respuesta4, R3_Usar = p_R3_Usar, R3_Opcomparacion1 = p_R3_Opcomparacion1,
         R3_Valor1 = p_R3_Valor1, R3_Variable1 = p_R3_Variable1, R3_Respuesta1 = p_R3_Respuesta1, R3_Oplogico1 = p_R3_Oplogico1,
         R3_Opcomparacion2 = p_R3_Opcomparacion2, R3_Valor2 = p_R3_Valor2, R3_Variable2 = p_R3_Variable2, R3_Respuesta2 = p_R3_Respuesta2,
         R3_Oplogico2 = p_R3_Oplogico2, R3_Opcomparacion3 = p_R3_Opcomparacion3, R3_Valor3 = p_R3_Valor3, R3_Variable3 = p_R3_Variable3,
         R3_Respuesta3 = p_R3_Respuesta3, R3_Oplogico3 = p_R3_Oplogico3, R3_Opcomparacion4 = p_R3_Opcomparacion4, R3_Valor4 = p_R3_Valor4,
         R3_Variable4 = p_R3_Variable4, R3_Respuesta4 = p_R3_Respuesta4, R4_Usar = p_R4_Usar, R4_Opcomparacion1 = p_R4_Opcomparacion1,
         R4_Valor1 = p_R4_Valor1, R4_Variable1 = p_R4_Variable1, R4_Respuesta1 = p_R4_Respuesta1, R4_Oplogico1 = p_R4_Oplogico1,
         R4_Opcomparacion2 = p_R4_Opcomparacion2, R4_Valor2 = p_R4_Valor2, R4_Variable2 = p_R4_Variable2, R4_Respuesta2 = p_R4_Respuesta2,
         R4_Oplogico2 = p_R4_Oplogico2, R4_Opcomparacion3 = p_R4_Opcomparacion3, R4_Valor3 = p_R4_Valor3, R4_Variable3 = p_R4_Variable3,
         R4_Respuesta3 = p_R4_Respuesta3, R4_Oplogico3 = p_R4_Oplogico3, R4_Opcomparacion4 = p_R4_Opcomparacion4, R4_Valor4 = p_R4_Valor4,
         R4_Variable4 = p_R4_Variable4, R4_Respuesta4 = p_R4_Respuesta4, R5_Usar = p_R5_Usar, R5_Opcomparacion1 = p_R5_Opcomparacion1,
         R5_Valor1 = p_R5_Valor1, R5_Variable1 = p_R5_Variable1, R5_Respuesta1 = p_R5_Respuesta1, R5_Oplogico1 = p_R5_Oplogico1,
         R5_Opcomparacion2 = p_R5_Opcomparacion2, R5_Valor2 = p_R5_Valor2, R5_Variable2 = p_R5_Variable2, R5_Respuesta2 = p_R5_Respuesta2,
         R5_Oplogico2 = p_R5_Oplogico2, R5_Opcomparacion3 = p_R5_Opcomparacion3, R5_Valor3 = p_R5_Valor3, R5_Variable3 = p_R5_Variable3,
         R5_Respuesta3 = p_R5_Respuesta3, R5_Oplogico3 = p_R5_Oplogico3, R5_Opcomparacion4 = p_R5_Opcomparacion4, R5_Valor4 = p_R5_Valor4,
         R5_Variable4 = p_R5_Variable4, R5_Respuesta4 = p_R5_Respuesta4, Rango1 = p_Rango1, Rango2 = p_Rango2
     WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Id_Indicador = p_Id_Indicador;
    CALL SP_ORDENA_INDICADOR(p_Id_Plantilla, p_Id_Pais, p_Id_Indicador, p_Orden);
  END IF;
END $$

-- Saves a derived indicator (Tipo 1) as SP_GRABA_INDICADOR_BASE saves a base one. Each range
-- R0..R5 holds two comparisons joined by one logical operator; the values are kept as text.
DROP PROCEDURE IF EXISTS SP_GRABA_INDICADOR_DERIVADO $$
CREATE PROCEDURE SP_GRABA_INDICADOR_DERIVADO(IN p_Id_Indicador VARCHAR(50), IN p_Descripcion VARCHAR(255), IN p_Comentario VARCHAR(2000), IN p_R0_Opcomparacion1 INT,
  IN p_R0_Valor1 DOUBLE, IN p_R0_Oplogico1 INT, IN p_R0_Opcomparacion2 INT, IN p_R0_Valor2 DOUBLE,
  IN p_R1_Opcomparacion1 INT, IN p_R1_Valor1 DOUBLE, IN p_R1_Oplogico1 INT, IN p_R1_Opcomparacion2 INT,
  IN p_R1_Valor2 DOUBLE, IN p_R2_Opcomparacion1 INT, IN p_R2_Valor1 DOUBLE, IN p_R2_Oplogico1 INT,
  IN p_R2_Opcomparacion2 INT, IN p_R2_Valor2 DOUBLE, IN p_R3_Opcomparacion1 INT, IN p_R3_Valor1 DOUBLE,
  IN p_R3_Oplogico1 INT, IN p_R3_Opcomparacion2 INT, IN p_R3_Valor2 DOUBLE, IN p_R4_Opcomparacion1 INT,
  IN p_R4_Valor1 DOUBLE, IN p_R4_Oplogico1 INT, IN p_R4_Opcomparacion2 INT, IN p_R4_Valor2 DOUBLE,
  IN p_R5_Opcomparacion1 INT, IN p_R5_Valor1 DOUBLE, IN p_R5_Oplogico1 INT, IN p_R5_Opcomparacion2 INT,
  IN p_R5_Valor2 DOUBLE, IN p_R0_Usar INT, IN p_R1_Usar INT, IN p_R2_Usar INT,
  IN p_R3_Usar INT, IN p_R4_Usar INT, IN p_R5_Usar INT, IN p_Id_Plantilla INT,
  IN p_Id_Pais INT, IN p_Id_Indicador_Precedente VARCHAR(50), IN p_Orden INT, IN p_Nuevo INT,
  IN p_Rango1 DOUBLE, IN p_Rango2 DOUBLE)
BEGIN
  DECLARE v_Nivel, v_N1, v_N2, v_N3, v_N4 INT DEFAULT 0;
  IF p_Nuevo = 1 THEN
    CALL SP_UBICA_INDICADOR_NUEVO(p_Id_Plantilla, p_Id_Pais, p_Id_Indicador_Precedente, p_Orden,
                                  v_Nivel, v_N1, v_N2, v_N3, v_N4);
    INSERT INTO Indicador (Id_Pais, Id_Plantilla, Id_Indicador, Tipo, Nivel, Nivel1, Nivel2, Nivel3, Nivel4,
         Id_Indicador_Precedente,
         Descripcion, Comentario, R0_Opcomparacion1, R0_Valor1, R0_Oplogico1, R0_Opcomparacion2,
         R0_Valor2, R1_Opcomparacion1, R1_Valor1, R1_Oplogico1, R1_Opcomparacion2, R1_Valor2,
         R2_Opcomparacion1, R2_Valor1, R2_Oplogico1, R2_Opcomparacion2, R2_Valor2, R3_Opcomparacion1,
         R3_Valor1, R3_Oplogico1, R3_Opcomparacion2, R3_Valor2, R4_Opcomparacion1, R4_Valor1,
         R4_Oplogico1, R4_Opcomparacion2, R4_Valor2, R5_Opcomparacion1, R5_Valor1, R5_Oplogico1,
         R5_Opcomparacion2, R5_Valor2, R0_Usar, R1_Usar, R2_Usar, R3_Usar,
         R4_Usar, R5_Usar, Rango1, Rango2)
    VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_Indicador, 1, v_Nivel, v_N1, v_N2, v_N3, v_N4, p_Id_Indicador_Precedente,
         p_Descripcion, p_Comentario, p_R0_Opcomparacion1, CAST(p_R0_Valor1 AS CHAR), p_R0_Oplogico1,
         p_R0_Opcomparacion2, CAST(p_R0_Valor2 AS CHAR), p_R1_Opcomparacion1, CAST(p_R1_Valor1 AS CHAR), p_R1_Oplogico1,
         p_R1_Opcomparacion2, CAST(p_R1_Valor2 AS CHAR), p_R2_Opcomparacion1, CAST(p_R2_Valor1 AS CHAR), p_R2_Oplogico1,
         p_R2_Opcomparacion2, CAST(p_R2_Valor2 AS CHAR), p_R3_Opcomparacion1, CAST(p_R3_Valor1 AS CHAR), p_R3_Oplogico1,
         p_R3_Opcomparacion2, CAST(p_R3_Valor2 AS CHAR), p_R4_Opcomparacion1, CAST(p_R4_Valor1 AS CHAR), p_R4_Oplogico1,
         p_R4_Opcomparacion2, CAST(p_R4_Valor2 AS CHAR), p_R5_Opcomparacion1, CAST(p_R5_Valor1 AS CHAR), p_R5_Oplogico1,
         p_R5_Opcomparacion2, CAST(p_R5_Valor2 AS CHAR), p_R0_Usar, p_R1_Usar, p_R2_Usar,
         p_R3_Usar, p_R4_Usar, p_R5_Usar, CAST(p_Rango1 AS CHAR), CAST(p_Rango2 AS CHAR));
    INSERT IGNORE INTO Ponderacion_Indicador (Id_Pais, Id_Plantilla, Codigo, Codigo_Ind)
      SELECT Id_Pais, Id_Plantilla, Id_Indicador, p_Id_Indicador FROM Indicador
       WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
         AND Id_Indicador = p_Id_Indicador_Precedente AND Tipo = 1;
  ELSE
    UPDATE Indicador
       SET Descripcion = p_Descripcion, Comentario = p_Comentario, R0_Opcomparacion1 = p_R0_Opcomparacion1, R0_Valor1 = CAST(p_R0_Valor1 AS CHAR),
         R0_Oplogico1 = p_R0_Oplogico1, R0_Opcomparacion2 = p_R0_Opcomparacion2, R0_Valor2 = CAST(p_R0_Valor2 AS CHAR), R1_Opcomparacion1 = p_R1_Opcomparacion1,
         R1_Valor1 = CAST(p_R1_Valor1 AS CHAR), R1_Oplogico1 = p_R1_Oplogico1, R1_Opcomparacion2 = p_R1_Opcomparacion2, R1_Valor2 = CAST(p_R1_Valor2 AS CHAR),
         R2_Opcomparacion1 = p_R2_Opcomparacion1, R2_Valor1 = CAST(p_R2_Valor1 AS CHAR), R2_Oplogico1 = p_R2_Oplogico1, R2_Opcomparacion2 = p_R2_Opcomparacion2,
         R2_Valor2 = CAST(p_R2_Valor2 AS CHAR), R3_Opcomparacion1 = p_R3_Opcomparacion1, R3_Valor1 = CAST(p_R3_Valor1 AS CHAR), R3_Oplogico1 = p_R3_Oplogico1,
         R3_Opcomparacion2 = p_R3_Opcomparacion2, R3_Valor2 = CAST(p_R3_Valor2 AS CHAR), R4_Opcomparacion1 = p_R4_Opcomparacion1, R4_Valor1 = CAST(p_R4_Valor1 AS CHAR),
         R4_Oplogico1 = p_R4_Oplogico1, R4_Opcomparacion2 = p_R4_Opcomparacion2, R4_Valor2 = CAST(p_R4_Valor2 AS CHAR), R5_Opcomparacion1 = p_R5_Opcomparacion1,
         R5_Valor1 = CAST(p_R5_Valor1 AS CHAR), R5_Oplogico1 = p_R5_Oplogico1, R5_Opcomparacion2 = p_R5_Opcomparacion2, R5_Valor2 = CAST(p_R5_Valor2 AS CHAR),
         R0_Usar = p_R0_Usar, R1_Usar = p_R1_Usar, R2_Usar = p_R2_Usar, R3_Usar = p_R3_Usar,
         R4_Usar = p_R4_Usar, R5_Usar = p_R5_Usar, Rango1 = CAST(p_Rango1 AS CHAR), Rango2 = CAST(p_Rango2 AS CHAR)
     WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Id_Indicador = p_Id_Indicador;
    CALL SP_ORDENA_INDICADOR(p_Id_Plantilla, p_Id_Pais, p_Id_Indicador, p_Orden);
  END IF;
END $$

-- One user row as the login and the user list return it (UsuarioCD.Lee_Usuario). The program
-- compares the password it was given with Passwd and checks Estado and Bloqueo itself.
CREATE OR REPLACE VIEW V_Usuario AS
  SELECT U.Id_Usuario, U.Login, U.Passwd, U.Id_Tipo_Usuario,
         COALESCE(TU.Descripcion, '') AS Descripcion_TipoUsuario,
         U.Id_Institucion, COALESCE(I.Descripcion, '') AS Descripcion_Institucion,
         COALESCE(I.Id_Tipo_Institucion, 0) AS Id_Tipo_Institucion,
         COALESCE(TI.Descripcion, '') AS Descripcion_TipoInstitucion,
         U.Id_Pais, COALESCE(P.Descripcion, '') AS Descripcion_Pais, COALESCE(P.Puntodecimal, '.') AS Puntodecimal,
         U.Nombre, U.Telefono, U.Email, U.Id_Tipo_Plantilla, U.Id_Plantilla, U.Id_Plantilla_Multiple,
         U.Estado, U.VistoBueno, U.Restriccion, U.CambioPassword, U.Bloqueo, U.Desbloquear,
         U.QuitarVistoBueno, U.EliminarEvaluacion, U.ModificarEvaluacion, U.CrearEvaluacion,
         U.Consolidacion, U.Marcador, U.IngresoMetasEstadosFinancieros, U.IngresoMetasIndicadores,
         U.VisualizarAdministracion, U.ExpectativasFinancieras
    FROM Usuario U
    LEFT JOIN Tipo_Usuario TU ON TU.Id_Tipo_Usuario = U.Id_Tipo_Usuario
    LEFT JOIN Institucion I ON I.Id_Pais = U.Id_Pais AND I.Id_Institucion = U.Id_Institucion
    LEFT JOIN Tipo_Institucion TI ON TI.Id_Tipo_Institucion = I.Id_Tipo_Institucion
    LEFT JOIN Pais P ON P.Id_Pais = U.Id_Pais $$

DROP PROCEDURE IF EXISTS SP_VALIDACION_LOGIN $$
CREATE PROCEDURE SP_VALIDACION_LOGIN(IN p_Login VARCHAR(50))
BEGIN
  SELECT * FROM V_Usuario WHERE Login = p_Login;
END $$

-- The users of a country by name. Id_Tipo_Usuario and Id_Tipo_Institucion 0 and Estado -1 leave
-- that filter out.
DROP PROCEDURE IF EXISTS SP_LISTADO_USUARIOS $$
CREATE PROCEDURE SP_LISTADO_USUARIOS(IN p_Id_Pais INT, IN p_Id_Tipo_Usuario INT, IN p_Id_Tipo_Institucion INT,
  IN p_Estado INT)
BEGIN
  SELECT * FROM V_Usuario
   WHERE Id_Pais = p_Id_Pais
     AND (p_Id_Tipo_Usuario = 0 OR Id_Tipo_Usuario = p_Id_Tipo_Usuario)
     AND (p_Id_Tipo_Institucion = 0 OR Id_Tipo_Institucion = p_Id_Tipo_Institucion)
     AND (p_Estado = -1 OR Estado = p_Estado)
   ORDER BY Nombre, Login;
END $$

-- Adds (1), modifies (2) or deletes (3) a user; the action code is the tenth argument. An empty
-- password leaves the stored one unchanged. Returns the user's id (the new one on an add).
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_USUARIO $$
CREATE PROCEDURE SP_MANTENEDOR_USUARIO(IN p_Id_Usuario BIGINT, IN p_Login VARCHAR(50), IN p_Passwd VARCHAR(100),
  IN p_Id_Tipo_Usuario INT, IN p_Id_Institucion INT, IN p_Id_Pais INT, IN p_Nombre VARCHAR(255),
  IN p_Telefono VARCHAR(50), IN p_Email VARCHAR(255), IN p_TipoMantencion INT, IN p_Id_Tipo_Plantilla INT,
  IN p_Id_Plantilla INT, IN p_Estado INT, IN p_VistoBueno INT, IN p_Restriccion INT, IN p_CambioPassword INT,
  IN p_Bloqueo INT, IN p_Id_Plantilla_Multiple VARCHAR(500), IN p_Desbloquear INT, IN p_QuitarVistoBueno INT,
  IN p_EliminarEvaluacion INT, IN p_ModificarEvaluacion INT, IN p_CrearEvaluacion INT, IN p_Consolidacion INT,
  IN p_Marcador INT, IN p_IngresoMetasEstadosFinancieros INT, IN p_IngresoMetasIndicadores INT,
  IN p_VisualizarAdministracion INT, IN p_ExpectativasFinancieras INT)
BEGIN
  DECLARE v_Id BIGINT DEFAULT p_Id_Usuario;
  IF p_TipoMantencion = 1 THEN
    INSERT INTO Usuario (Id_Pais, Login, Passwd, Id_Tipo_Usuario, Id_Institucion, Nombre, Telefono, Email,
         Id_Tipo_Plantilla, Id_Plantilla, Estado, VistoBueno, Restriccion, CambioPassword, Bloqueo,
         Id_Plantilla_Multiple, Desbloquear, QuitarVistoBueno, EliminarEvaluacion, ModificarEvaluacion,
         CrearEvaluacion, Consolidacion, Marcador, IngresoMetasEstadosFinancieros, IngresoMetasIndicadores,
         VisualizarAdministracion, ExpectativasFinancieras)
    VALUES (p_Id_Pais, p_Login, p_Passwd, p_Id_Tipo_Usuario, p_Id_Institucion, p_Nombre, p_Telefono, p_Email,
         p_Id_Tipo_Plantilla, p_Id_Plantilla, p_Estado, p_VistoBueno, p_Restriccion, p_CambioPassword, p_Bloqueo,
         p_Id_Plantilla_Multiple, p_Desbloquear, p_QuitarVistoBueno, p_EliminarEvaluacion, p_ModificarEvaluacion,
         p_CrearEvaluacion, p_Consolidacion, p_Marcador, p_IngresoMetasEstadosFinancieros, p_IngresoMetasIndicadores,
         p_VisualizarAdministracion, p_ExpectativasFinancieras);
    SET v_Id = LAST_INSERT_ID();
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE Usuario
       SET Login = p_Login, Passwd = IF(p_Passwd = '', Passwd, p_Passwd), Id_Tipo_Usuario = p_Id_Tipo_Usuario,
           Id_Institucion = p_Id_Institucion, Nombre = p_Nombre, Telefono = p_Telefono, Email = p_Email,
           Id_Tipo_Plantilla = p_Id_Tipo_Plantilla, Id_Plantilla = p_Id_Plantilla, Estado = p_Estado,
           VistoBueno = p_VistoBueno, Restriccion = p_Restriccion, CambioPassword = p_CambioPassword,
           Bloqueo = p_Bloqueo, Id_Plantilla_Multiple = p_Id_Plantilla_Multiple, Desbloquear = p_Desbloquear,
           QuitarVistoBueno = p_QuitarVistoBueno, EliminarEvaluacion = p_EliminarEvaluacion,
           ModificarEvaluacion = p_ModificarEvaluacion, CrearEvaluacion = p_CrearEvaluacion,
           Consolidacion = p_Consolidacion, Marcador = p_Marcador,
           IngresoMetasEstadosFinancieros = p_IngresoMetasEstadosFinancieros,
           IngresoMetasIndicadores = p_IngresoMetasIndicadores,
           VisualizarAdministracion = p_VisualizarAdministracion, ExpectativasFinancieras = p_ExpectativasFinancieras
     WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM Restriccion_Usuario WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais;
    DELETE FROM Sesion_Usuario WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais;
    DELETE FROM Usuario WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais;
  END IF;
  SELECT v_Id AS Id_Usuario;
END $$

-- Stores a user's new password and clears the must-change-password flag.
DROP PROCEDURE IF EXISTS SP_CAMBIO_PASSWORD $$
CREATE PROCEDURE SP_CAMBIO_PASSWORD(IN p_Id_Usuario INT, IN p_Id_Pais INT, IN p_Password VARCHAR(100))
BEGIN
  UPDATE Usuario SET Passwd = p_Password, CambioPassword = 0
   WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais;
END $$

-- The evaluations a user created, newest period first (Fecha_Contable dd-mm-yyyy).
DROP PROCEDURE IF EXISTS SP_LISTADO_EVALUACION_POR_USUARIO $$
CREATE PROCEDURE SP_LISTADO_EVALUACION_POR_USUARIO(IN p_Id_Usuario INT, IN p_Id_Pais INT)
BEGIN
  SELECT Id_Evaluacion, Descripcion, DATE_FORMAT(Fecha_Contable, '%d-%m-%Y') AS Fecha_Contable
    FROM Evaluacion
   WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais
   ORDER BY Evaluacion.Fecha_Contable DESC, Id_Evaluacion DESC;
END $$

-- Adds (1), modifies (2) or deletes (3) an accumulated account variable, in the argument order
-- of the other accumulated-variable procedures.
DROP PROCEDURE IF EXISTS SP_MANTENEDOR_ACUMULADO_CUENTA $$
CREATE PROCEDURE SP_MANTENEDOR_ACUMULADO_CUENTA(IN p_Id_VarAcumulado_Cuenta VARCHAR(50), IN p_Descripcion VARCHAR(255),
  IN p_Id_Origen VARCHAR(50), IN p_Periodo INT, IN p_Incluir_Evaluacion INT, IN p_Mes INT, IN p_TipoMantencion INT,
  IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  IF p_TipoMantencion = 1 THEN
    INSERT INTO VarAcumulado_Cuenta (Id_Pais, Id_Plantilla, Id_VarAcumulado_Cuenta, Id_Origen, Descripcion,
         Periodo, Incluir_Evaluacion, Mes)
    VALUES (p_Id_Pais, p_Id_Plantilla, p_Id_VarAcumulado_Cuenta, p_Id_Origen, p_Descripcion,
         p_Periodo, p_Incluir_Evaluacion, p_Mes);
  ELSEIF p_TipoMantencion = 2 THEN
    UPDATE VarAcumulado_Cuenta
       SET Id_Origen = p_Id_Origen, Descripcion = p_Descripcion, Periodo = p_Periodo,
           Incluir_Evaluacion = p_Incluir_Evaluacion, Mes = p_Mes
     WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_Cuenta = p_Id_VarAcumulado_Cuenta;
  ELSEIF p_TipoMantencion = 3 THEN
    DELETE FROM VarAcumulado_Cuenta
     WHERE Id_Pais = p_Id_Pais AND Id_Plantilla = p_Id_Plantilla AND Id_VarAcumulado_Cuenta = p_Id_VarAcumulado_Cuenta;
  END IF;
END $$

-- Checks that the balance squares as the template's Tipo_Cuadratura requires (1: assets =
-- liabilities + equity, where the accounts of parameter 1 "Resultado del Ejercicio" count with
-- the equity). p_Parametros holds the account codes and p_Parametros2 their values in the same
-- order, comma separated, with a point as decimal mark. One row: Numero 1 when the balance
-- squares or the template needs no check, 0 when not; Texto1 the message; Texto2 the assets
-- total; Texto3 the total they are compared with.
DROP PROCEDURE IF EXISTS SP_CUADRATURA_BALANCE $$
CREATE PROCEDURE SP_CUADRATURA_BALANCE(IN p_Id_Plantilla INT, IN p_Id_Pais INT, IN p_Parametros TEXT,
  IN p_Parametros2 TEXT)
BEGIN
  DECLARE v_Cuadratura, v_Tipo, v_Resultado INT DEFAULT 0;
  DECLARE v_Activo, v_Pasivo DOUBLE DEFAULT 0;
  DECLARE v_Cuentas TEXT DEFAULT TRIM(p_Parametros);
  DECLARE v_Valores TEXT DEFAULT TRIM(p_Parametros2);
  DECLARE v_Cuenta VARCHAR(50);
  DECLARE v_Valor VARCHAR(50);
  SELECT COALESCE(MAX(Id_Tipo_Cuadratura), 0) INTO v_Cuadratura
    FROM Plantilla WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais;
  WHILE v_Cuentas <> '' DO
    SET v_Cuenta = TRIM(SUBSTRING_INDEX(v_Cuentas, ',', 1));
    SET v_Valor = TRIM(SUBSTRING_INDEX(v_Valores, ',', 1));
    SET v_Cuentas = IF(LOCATE(',', v_Cuentas) > 0, TRIM(SUBSTRING(v_Cuentas, LOCATE(',', v_Cuentas) + 1)), '');
    SET v_Valores = IF(LOCATE(',', v_Valores) > 0, TRIM(SUBSTRING(v_Valores, LOCATE(',', v_Valores) + 1)), '');
    IF v_Cuenta <> '' THEN
      SELECT COALESCE(MAX(Tipo), 0) INTO v_Tipo FROM Cuenta
       WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Id_Cuenta = v_Cuenta;
      SELECT COUNT(*) INTO v_Resultado FROM Parametro
       WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais AND Id_Parametro = 1 AND Valor = v_Cuenta;
      IF v_Tipo = 1 THEN
        SET v_Activo = v_Activo + COALESCE(v_Valor + 0, 0);
      ELSEIF v_Tipo IN (2, 3) OR v_Resultado > 0 THEN
        SET v_Pasivo = v_Pasivo + COALESCE(v_Valor + 0, 0);
      END IF;
    END IF;
  END WHILE;
  SELECT IF(v_Cuadratura <> 1 OR ABS(v_Activo - v_Pasivo) < 0.005, 1, 0) AS Numero,
         CASE WHEN v_Cuadratura <> 1 THEN 'La plantilla no exige cuadratura'
              WHEN ABS(v_Activo - v_Pasivo) < 0.005 THEN 'El balance cuadra'
              ELSE 'El Activo no es igual al Pasivo más el Patrimonio' END AS Texto1,
         CAST(ROUND(v_Activo, 2) AS CHAR) AS Texto2, CAST(ROUND(v_Pasivo, 2) AS CHAR) AS Texto3;
END $$

DELIMITER ;
