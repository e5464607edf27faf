-- Listing procedures of the data layer, for MariaDB. Each takes its IN parameters in the order
-- its CapaDatos caller passes them and returns the columns that caller reads, none of them NULL.
SET NAMES utf8mb4;
DELIMITER $$

-- Institutions as a tree, depth first: each federation, then its cooperatives, each followed by
-- its branches (Id_Tipo_Inst 1..3). Tipo_Listado 0: the institutions the user may see (all of
-- them unless Usuario.Restriccion is set); 1: all, with Permitido = 1 for those the user is
-- allowed (Restriccion_Usuario).
DROP PROCEDURE IF EXISTS SP_LISTADO_INSTITUCIONES $$
CREATE PROCEDURE SP_LISTADO_INSTITUCIONES(IN p_Id_Usuario INT, IN p_Id_Pais INT, IN p_Tipo_Listado INT)
BEGIN
  DECLARE v_Restriccion INT DEFAULT 0;
  SELECT COALESCE(MAX(Restriccion), 0) INTO v_Restriccion
    FROM Usuario WHERE Id_Usuario = p_Id_Usuario AND Id_Pais = p_Id_Pais;
  SELECT I.Id_Institucion AS Id_Instit, I.Descripcion AS Descrip,
         CASE WHEN R.Id_Institucion IS NULL THEN 0 ELSE 1 END AS Permitido,
         I.Id_Tipo_Institucion AS Id_Tipo_Inst
    FROM Institucion I
    LEFT JOIN Institucion F ON F.Id_Pais = I.Id_Pais AND F.Id_Tipo_Institucion = 1
         AND F.Id_Institucion = IF(I.Id_Tipo_Institucion = 1, I.Id_Institucion, I.Id_Federacion)
    LEFT JOIN Institucion C ON C.Id_Pais = I.Id_Pais AND C.Id_Tipo_Institucion = 2
         AND C.Id_Institucion = IF(I.Id_Tipo_Institucion = 2, I.Id_Institucion, I.Id_Cooperativa)
    LEFT JOIN Restriccion_Usuario R ON R.Id_Pais = I.Id_Pais AND R.Id_Usuario = p_Id_Usuario
         AND R.Id_Institucion = I.Id_Institucion
   WHERE I.Id_Pais = p_Id_Pais
     AND (p_Tipo_Listado = 1 OR v_Restriccion = 0 OR R.Id_Institucion IS NOT NULL)
   ORDER BY F.Id_Institucion IS NULL, F.Descripcion, F.Id_Institucion,
            C.Id_Institucion IS NOT NULL, C.Descripcion, C.Id_Institucion,
            I.Id_Tipo_Institucion, I.Descripcion, I.Id_Institucion;
END $$

-- Variables that a base indicator's ranges may compare with: the template's variables.
DROP PROCEDURE IF EXISTS SP_LISTADO_VARIABLES_INDICADOR_BASE $$
CREATE PROCEDURE SP_LISTADO_VARIABLES_INDICADOR_BASE(IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT Id_Variable AS Variable
    FROM Variable
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
   ORDER BY Id_Variable;
END $$

DROP PROCEDURE IF EXISTS SP_LISTADO_VARIABLES $$
CREATE PROCEDURE SP_LISTADO_VARIABLES(IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT Id_Variable, Descripcion, Id_Tipo_Variable, Id_Tipo_Cooperativa
    FROM Variable
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
   ORDER BY Id_Variable;
END $$

-- Tipo_Cuenta is the type's description: UI/AdmCuentas.vb hangs each account under the node
-- keyed by it.
DROP PROCEDURE IF EXISTS SP_LISTADO_CUENTAS $$
CREATE PROCEDURE SP_LISTADO_CUENTAS(IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT C.Id_Cuenta, C.Descripcion, C.Tipo, T.Descripcion AS Tipo_Cuenta
    FROM Cuenta C
    JOIN Tipo_Cuenta T ON T.Id_TipoCuenta = C.Tipo
   WHERE C.Id_Plantilla = p_Id_Plantilla AND C.Id_Pais = p_Id_Pais
   ORDER BY C.Tipo, REPLACE(C.Id_Cuenta, 'R', '');
END $$

-- Parents before children (a missing level is 0), as UI/AdmIndicadores_Fondo.4.vb builds its tree.
DROP PROCEDURE IF EXISTS SP_LISTADO_INDICADORES_FONDO $$
CREATE PROCEDURE SP_LISTADO_INDICADORES_FONDO(IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT Id_Indicador, Descripcion, Nivel1, Nivel2, Nivel3, Nivel4, Nivel, Tipo, TipoRango,
         R0_Usar, R0_Descripcion, R0_Opcomparacion1, R0_Valor1, R0_Oplogico1, R0_Opcomparacion2, R0_Valor2,
         R0_Oplogico2, R0_Opcomparacion3, R0_Valor3, R0_Oplogico3, R0_Opcomparacion4, R0_Valor4,
         R1_Usar, R1_Descripcion, R1_Opcomparacion1, R1_Valor1, R1_Oplogico1, R1_Opcomparacion2, R1_Valor2,
         R1_Oplogico2, R1_Opcomparacion3, R1_Valor3, R1_Oplogico3, R1_Opcomparacion4, R1_Valor4,
         R2_Usar, R2_Descripcion, R2_Opcomparacion1, R2_Valor1, R2_Oplogico1, R2_Opcomparacion2, R2_Valor2,
         R2_Oplogico2, R2_Opcomparacion3, R2_Valor3, R2_Oplogico3, R2_Opcomparacion4, R2_Valor4,
         R3_Usar, R3_Descripcion, R3_Opcomparacion1, R3_Valor1, R3_Oplogico1, R3_Opcomparacion2, R3_Valor2,
         R3_Oplogico2, R3_Opcomparacion3, R3_Valor3, R3_Oplogico3, R3_Opcomparacion4, R3_Valor4,
         R4_Usar, R4_Descripcion, R4_Opcomparacion1, R4_Valor1, R4_Oplogico1, R4_Opcomparacion2, R4_Valor2,
         R4_Oplogico2, R4_Opcomparacion3, R4_Valor3, R4_Oplogico3, R4_Opcomparacion4, R4_Valor4,
         Orden
    FROM Indicador_Fondo
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
   ORDER BY Nivel1, Nivel2, Nivel3, Nivel4, Orden;
END $$

-- Cooperatives (Id_Tipo_Institucion 2). A filter of 0 takes all: federation, cooperative type,
-- and Permitir_Bloqueo (1 keeps only those that allow blocking). Orden 2 sorts by federation,
-- 3 by cooperative type, anything else by name.
DROP PROCEDURE IF EXISTS SP_LISTADO_COOPERATIVAS $$
CREATE PROCEDURE SP_LISTADO_COOPERATIVAS(IN p_Id_Pais INT, IN p_Id_Federacion INT,
  IN p_Id_Tipo_Cooperativa INT, IN p_Permitir_Bloqueo INT, IN p_Orden INT)
BEGIN
  SELECT I.Id_Institucion, I.Descripcion AS Desc_Inst,
         COALESCE(T.Descripcion, '') AS Desc_TipoCoop, COALESCE(F.Descripcion, '') AS Desc_Feder,
         I.Id_Tipo_Cooperativa, I.Id_Federacion, I.Acronimo, I.Codigo_Auxiliar, I.Permitir_Bloqueo
    FROM Institucion I
    LEFT JOIN Tipo_Cooperativa T ON T.Id_Tipo_Cooperativa = I.Id_Tipo_Cooperativa AND T.Id_Pais = I.Id_Pais
    LEFT JOIN Institucion F ON F.Id_Institucion = I.Id_Federacion AND F.Id_Pais = I.Id_Pais
         AND F.Id_Tipo_Institucion = 1
   WHERE I.Id_Tipo_Institucion = 2 AND I.Id_Pais = p_Id_Pais
     AND (p_Id_Federacion = 0 OR I.Id_Federacion = p_Id_Federacion)
     AND (p_Id_Tipo_Cooperativa = 0 OR I.Id_Tipo_Cooperativa = p_Id_Tipo_Cooperativa)
     AND (p_Permitir_Bloqueo = 0 OR I.Permitir_Bloqueo = 1)
   ORDER BY CASE p_Orden WHEN 2 THEN COALESCE(F.Descripcion, '') WHEN 3 THEN COALESCE(T.Descripcion, '') ELSE '' END,
            I.Descripcion, I.Id_Institucion;
END $$

-- Branches (Id_Tipo_Institucion 3): Desc_Sucursal is the branch, Desc_Institucion its
-- cooperative. Filters and Orden as in SP_LISTADO_COOPERATIVAS (3 sorts by cooperative).
DROP PROCEDURE IF EXISTS SP_LISTADO_SUCURSALES $$
CREATE PROCEDURE SP_LISTADO_SUCURSALES(IN p_Id_Pais INT, IN p_Id_Federacion INT,
  IN p_Id_Cooperativa INT, IN p_Permitir_Bloqueo INT, IN p_Orden INT)
BEGIN
  SELECT I.Id_Institucion, COALESCE(C.Descripcion, '') AS Desc_Institucion, I.Descripcion AS Desc_Sucursal,
         COALESCE(F.Descripcion, '') AS Desc_Federacion, I.Id_Cooperativa, I.Id_Federacion,
         I.Acronimo, I.Codigo_Auxiliar, I.Permitir_Bloqueo
    FROM Institucion I
    LEFT JOIN Institucion C ON C.Id_Institucion = I.Id_Cooperativa AND C.Id_Pais = I.Id_Pais
         AND C.Id_Tipo_Institucion = 2
    LEFT JOIN Institucion F ON F.Id_Institucion = I.Id_Federacion AND F.Id_Pais = I.Id_Pais
         AND F.Id_Tipo_Institucion = 1
   WHERE I.Id_Tipo_Institucion = 3 AND I.Id_Pais = p_Id_Pais
     AND (p_Id_Federacion = 0 OR I.Id_Federacion = p_Id_Federacion)
     AND (p_Id_Cooperativa = 0 OR I.Id_Cooperativa = p_Id_Cooperativa)
     AND (p_Permitir_Bloqueo = 0 OR I.Permitir_Bloqueo = 1)
   ORDER BY CASE p_Orden WHEN 2 THEN COALESCE(F.Descripcion, '') WHEN 3 THEN COALESCE(C.Descripcion, '') ELSE '' END,
            I.Descripcion, I.Id_Institucion;
END $$

-- Log entries of a country. Fecha_Aux is a month as yyyymm (BitacoraCD.Listar_Fechas), Dia a day
-- of it; 0 takes all, as does Id_Tipo_Bitacora 0. Orden 1 sorts by login, 2 by type, else by date.
DROP PROCEDURE IF EXISTS SP_LISTADO_BITACORA $$
CREATE PROCEDURE SP_LISTADO_BITACORA(IN p_Dia INT, IN p_Fecha_Aux INT, IN p_Id_Tipo_Bitacora INT,
  IN p_Id_Pais INT, IN p_Orden INT)
BEGIN
  SELECT COALESCE(U.Login, '') AS Login, DATE_FORMAT(B.Fecha, '%d-%m-%Y') AS Fecha_Bitacora,
         DATE_FORMAT(B.Fecha, '%H:%i:%s') AS Hora, COALESCE(T.Descripcion, '') AS DescripTipo,
         B.Descripcion
    FROM Bitacora B
    LEFT JOIN Usuario U ON U.Id_Usuario = B.Id_Usuario AND U.Id_Pais = B.Id_Pais
    LEFT JOIN Tipo_Bitacora T ON T.Id_Tipo_Bitacora = B.Id_Tipo_Bitacora
   WHERE B.Id_Pais = p_Id_Pais
     AND (p_Fecha_Aux = 0 OR YEAR(B.Fecha) * 100 + MONTH(B.Fecha) = p_Fecha_Aux)
     AND (p_Dia = 0 OR DAY(B.Fecha) = p_Dia)
     AND (p_Id_Tipo_Bitacora = 0 OR B.Id_Tipo_Bitacora = p_Id_Tipo_Bitacora)
   ORDER BY CASE p_Orden WHEN 1 THEN COALESCE(U.Login, '') WHEN 2 THEN COALESCE(T.Descripcion, '') ELSE '' END,
            B.Fecha, B.Id_Bitacora;
END $$

-- The user's bookmarks, grouped by type name (Descripcion2) as UI/AdmMarcadores.vb needs.
DROP PROCEDURE IF EXISTS SP_LISTADO_MARCADORES $$
CREATE PROCEDURE SP_LISTADO_MARCADORES(IN p_Id_Usuario INT, IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT M.Id_Marcador, M.Descripcion, M.Id_Tipo_Marcador,
         COALESCE(T.Descripcion, CONCAT('Tipo ', M.Id_Tipo_Marcador)) AS Descripcion2
    FROM Marcador M
    LEFT JOIN Tipo_Marcador T ON T.Id_Tipo_Marcador = M.Id_Tipo_Marcador
   WHERE M.Id_Usuario = p_Id_Usuario AND M.Id_Plantilla = p_Id_Plantilla AND M.Id_Pais = p_Id_Pais
   ORDER BY Descripcion2, M.Id_Marcador;
END $$

-- The country's users grouped by user type (Descripcion); Seleccionado 1 for the recipients of
-- message Id_Mensaje (0 = a new message).
DROP PROCEDURE IF EXISTS SP_LISTADO_MENSAJES_USUARIOS $$
CREATE PROCEDURE SP_LISTADO_MENSAJES_USUARIOS(IN p_Id_Pais INT, IN p_Id_Mensaje INT)
BEGIN
  SELECT U.Id_Usuario, COALESCE(T.Descripcion, '') AS Descripcion, U.Nombre, U.Login,
         CASE WHEN EXISTS (SELECT 1 FROM Detalle_Mensaje D WHERE D.Id_Mensaje = p_Id_Mensaje
                            AND D.Id_Usuario = U.Id_Usuario AND D.Id_Pais = U.Id_Pais)
              THEN 1 ELSE 0 END AS Seleccionado
    FROM Usuario U
    LEFT JOIN Tipo_Usuario T ON T.Id_Tipo_Usuario = U.Id_Tipo_Usuario
   WHERE U.Id_Pais = p_Id_Pais
   ORDER BY Descripcion, U.Nombre, U.Id_Usuario;
END $$

-- The country's institutions depth first (as SP_LISTADO_INSTITUCIONES) with the federation,
-- cooperative and branch each belongs to; Seleccionado 1 for the recipients of Id_Mensaje.
DROP PROCEDURE IF EXISTS SP_LISTADO_MENSAJES_INSTITUCIONES $$
CREATE PROCEDURE SP_LISTADO_MENSAJES_INSTITUCIONES(IN p_Id_Pais INT, IN p_Id_Mensaje INT)
BEGIN
  SELECT I.Id_Institucion AS Id_Instit, I.Descripcion AS Descrip, I.Id_Tipo_Institucion AS Id_Tipo_Inst,
         IF(I.Id_Tipo_Institucion = 1, I.Id_Institucion, I.Id_Federacion) AS Id_Federacion,
         CASE I.Id_Tipo_Institucion WHEN 2 THEN I.Id_Institucion WHEN 3 THEN I.Id_Cooperativa ELSE 0 END AS Id_Cooperativa,
         IF(I.Id_Tipo_Institucion = 3, I.Id_Institucion, 0) AS Id_Sucursal,
         CASE WHEN EXISTS (SELECT 1 FROM Detalle_Mensaje D WHERE D.Id_Mensaje = p_Id_Mensaje
                            AND D.Id_Institucion = I.Id_Institucion AND D.Id_Pais = I.Id_Pais)
              THEN 1 ELSE 0 END AS Seleccionado
    FROM Institucion I
    LEFT JOIN Institucion F ON F.Id_Pais = I.Id_Pais AND F.Id_Tipo_Institucion = 1
         AND F.Id_Institucion = IF(I.Id_Tipo_Institucion = 1, I.Id_Institucion, I.Id_Federacion)
    LEFT JOIN Institucion C ON C.Id_Pais = I.Id_Pais AND C.Id_Tipo_Institucion = 2
         AND C.Id_Institucion = IF(I.Id_Tipo_Institucion = 2, I.Id_Institucion, I.Id_Cooperativa)
   WHERE I.Id_Pais = p_Id_Pais
   ORDER BY F.Id_Institucion IS NULL, F.Descripcion, F.Id_Institucion,
            C.Id_Institucion IS NOT NULL, C.Descripcion, C.Id_Institucion,
            I.Id_Tipo_Institucion, I.Descripcion, I.Id_Institucion;
END $$

-- Active messages addressed to the user (type 1) or to the institution (other types), newest first.
DROP PROCEDURE IF EXISTS SP_BUSCA_MENSAJES $$
CREATE PROCEDURE SP_BUSCA_MENSAJES(IN p_Id_Usuario INT, IN p_Id_Institucion INT, IN p_Id_Pais INT)
BEGIN
  SELECT M.Descripcion, M.Texto
    FROM Mensaje M
   WHERE M.Id_Pais = p_Id_Pais AND M.Estado = 1
     AND EXISTS (SELECT 1 FROM Detalle_Mensaje D
                  WHERE D.Id_Mensaje = M.Id_Mensaje AND D.Id_Pais = M.Id_Pais
                    AND ((M.Id_Tipo_Mensaje = 1 AND D.Id_Usuario = p_Id_Usuario)
                      OR (M.Id_Tipo_Mensaje <> 1 AND D.Id_Institucion = p_Id_Institucion)))
   ORDER BY M.Id_Mensaje DESC;
END $$

-- Dates that hold global-variable values, newest first: Fecha dd-mm-yyyy, FechaTxt month and
-- year, Fecha_Contable yyyymmdd (what SP_BUSCA_DETALLE_VARIABLE_GLOBAL takes back).
DROP PROCEDURE IF EXISTS SP_LISTADO_FECHAS_DETALLE_VARIABLE_GLOBAL $$
CREATE PROCEDURE SP_LISTADO_FECHAS_DETALLE_VARIABLE_GLOBAL(IN p_Id_Plantilla INT, IN p_Id_Pais INT)
BEGIN
  SELECT DATE_FORMAT(F.Fecha_Contable, '%d-%m-%Y') AS Fecha,
         CONCAT(FN_EVAL_MES(MONTH(F.Fecha_Contable)), ' ', YEAR(F.Fecha_Contable)) AS FechaTxt,
         DATE_FORMAT(F.Fecha_Contable, '%Y%m%d') AS Fecha_Contable
    FROM (SELECT DISTINCT DATE(Fecha_Contable) AS Fecha_Contable FROM Detalle_Variable_Global
           WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais) F
   ORDER BY F.Fecha_Contable DESC;
END $$

-- The global-variable values of one date (FN_MANT_FECHA).
DROP PROCEDURE IF EXISTS SP_BUSCA_DETALLE_VARIABLE_GLOBAL $$
CREATE PROCEDURE SP_BUSCA_DETALLE_VARIABLE_GLOBAL(IN p_Fecha_Contable VARCHAR(30), IN p_Id_Plantilla INT,
  IN p_Id_Pais INT)
BEGIN
  SELECT Id_Variable_Global, Valor, DATE_FORMAT(Fecha_Contable, '%d-%m-%Y') AS Fecha
    FROM Detalle_Variable_Global
   WHERE Id_Plantilla = p_Id_Plantilla AND Id_Pais = p_Id_Pais
     AND DATE(Fecha_Contable) = DATE(FN_MANT_FECHA(p_Fecha_Contable))
   ORDER BY Id_Variable_Global;
END $$

-- Templates the user may use: Usuario.Id_Plantilla, and with Id_Tipo_Plantilla 2 also those
-- listed in Id_Plantilla_Multiple ("2,5,"). Id_Tipo_Plantilla is the user's (1 = one template,
-- taken without asking). NuevaEvaluacion 1 keeps only current templates. Id_Num numbers the rows.
DROP PROCEDURE IF EXISTS SP_BUSCA_PLANTILLA_USUARIO $$
CREATE PROCEDURE SP_BUSCA_PLANTILLA_USUARIO(IN p_Id_Usuario INT, IN p_Id_Pais INT, IN p_NuevaEvaluacion INT)
BEGIN
  SELECT P.Id_Plantilla, P.Descripcion, U.Id_Tipo_Plantilla, P.Plantilla_Vigente,
         ROW_NUMBER() OVER (ORDER BY P.Id_Plantilla) AS Id_Num
    FROM Usuario U
    JOIN Plantilla P ON P.Id_Pais = U.Id_Pais
         AND (P.Id_Plantilla = U.Id_Plantilla
              OR (U.Id_Tipo_Plantilla <> 1
                  AND FIND_IN_SET(P.Id_Plantilla, REPLACE(U.Id_Plantilla_Multiple, ' ', '')) > 0))
   WHERE U.Id_Usuario = p_Id_Usuario AND U.Id_Pais = p_Id_Pais
     AND (p_NuevaEvaluacion = 0 OR P.Plantilla_Vigente = 1)
   ORDER BY P.Id_Plantilla;
END $$

-- Interface texts of one language (BuscaIdioma falls back to its own text when one is missing).
DROP PROCEDURE IF EXISTS SP_CARGA_IDIOMA $$
CREATE PROCEDURE SP_CARGA_IDIOMA(IN p_Id_Idioma INT)
BEGIN
  SELECT Codigo, Texto FROM Idioma WHERE Id_Idioma = p_Id_Idioma ORDER BY Codigo;
END $$

-- The current version first: VersionCN compares row 1's Descripcion with the build version.
DROP PROCEDURE IF EXISTS SP_VALIDACION_VERSION $$
CREATE PROCEDURE SP_VALIDACION_VERSION()
BEGIN
  SELECT Descripcion, Url FROM Version ORDER BY Id_Version DESC;
END $$

DELIMITER ;
