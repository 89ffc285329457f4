-- Políticas de devolución, renglones de cada una (002 ucPoliticasD lista AVI026DDD por IdPoliticaE;
-- ucPoliticaD graba cada renglón con su texto en negritas o subrayado).
CREATE TABLE IF NOT EXISTS AVI026DDD (
    IdPoliticaE        INT NOT NULL,
    IdPoliticaD        INT NOT NULL,
    Descripcion        VARCHAR(250) NULL,
    Bold               BIT NOT NULL DEFAULT 0,
    Underline          BIT NOT NULL DEFAULT 0,
    FechaActualizacion DATETIME NULL,
    PRIMARY KEY (IdPoliticaE, IdPoliticaD)
);
