-- Si una fecha cae en el periodo que eligen los filtros de 025 (TipoDeSeleccion 1: el periodo Periodo
-- del tipo TipoDePeriodo, 1 mensual … 5 semestral, 6 anual, en el año Anio; 2: de FechaInicio a
-- FechaTermino). Lo usan los procedimientos de reportes.
DROP FUNCTION IF EXISTS fn_EnPeriodo;
DELIMITER //
CREATE FUNCTION fn_EnPeriodo(Fecha DATETIME, TipoDeSeleccion INT, TipoDePeriodo INT, Periodo INT, Anio INT,
                             FechaInicio DATE, FechaTermino DATE) RETURNS TINYINT DETERMINISTIC
BEGIN
    IF TipoDeSeleccion = 2 THEN
        RETURN DATE(Fecha) BETWEEN FechaInicio AND FechaTermino;
    END IF;
    RETURN YEAR(Fecha) = Anio
       AND (TipoDePeriodo = 6 OR CEIL(MONTH(Fecha) / ELT(TipoDePeriodo, 1, 2, 3, 4, 6)) = Periodo);
END //
DELIMITER ;
