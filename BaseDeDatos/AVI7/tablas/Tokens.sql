-- Tokens de autorización (047 clsCrearUsaTKN, 042 clsMantToken): Cuenta y Fecha al crearlo
-- (Cuenta 0: para cualquier documento); Cuenta y Fecha de uso cuando se utiliza, una sola vez.
CREATE TABLE IF NOT EXISTS Tokens (
    Token                    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Cuenta                   INT NOT NULL DEFAULT 0,
    Fecha                    DATETIME NOT NULL,
    `Cuenta de uso`          INT NULL,
    `Fecha de uso`           DATETIME NULL
);
