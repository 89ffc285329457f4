-- Horarios de trabajo (038 ucHorarios/ucHorario, 062 ucPlaza; 042 clsMantHorarios).
CREATE TABLE IF NOT EXISTS AVI082HOR (
    IdHorarioE               INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion              VARCHAR(60) NOT NULL
);
