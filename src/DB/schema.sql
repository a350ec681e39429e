-- The tables of MT0604B: the product master SYOHN and the store master TENPO, with the columns
-- the program reads. DELDATE 0 marks a live row.
CREATE TABLE IF NOT EXISTS SYOHN (
    KAISYA  INT            NOT NULL,
    TENPO   INT            NOT NULL,
    CD      BIGINT         NOT NULL,
    NM      VARCHAR(40),
    BUMON   INT,
    MAKER   INT,
    CLASS   INT,
    REPOT   INT,
    URITAX  INT,
    SIRTAX  INT,
    UKINS   DECIMAL(9, 0),
    UKIN    DECIMAL(9, 0),
    DKINS   DECIMAL(12, 3),
    DKIN    DECIMAL(12, 3),
    DELDATE INT            NOT NULL DEFAULT 0,
    PRIMARY KEY (KAISYA, TENPO, CD)
);

CREATE TABLE IF NOT EXISTS TENPO (
    KAISYA  INT NOT NULL,
    CD      INT NOT NULL,
    DELDATE INT NOT NULL DEFAULT 0,
    PRIMARY KEY (KAISYA, CD)
);
