-- Store and tax-rate masters read by lib/Masters (clsTENPO, clsTAXMF) and src/modH0322MF_Get. Idempotent.

CREATE TABLE IF NOT EXISTS TENPO (         -- 店舗
    KAISYA NUMERIC NOT NULL,
    CD     NUMERIC NOT NULL,
    NM     VARCHAR(40) DEFAULT ' ',
    PRIMARY KEY (KAISYA, CD)
);

CREATE TABLE IF NOT EXISTS TAXMF (         -- 消費税率 (the row with the latest SDATE <= the date is in force)
    KAISYA NUMERIC NOT NULL,
    CD     NUMERIC NOT NULL,
    NM     VARCHAR(40) DEFAULT ' ',
    SDATE  NUMERIC DEFAULT 0,              -- 適用開始日 yyyyMMdd
    BUMON  NUMERIC DEFAULT 0,              -- 0 = every department, else that department only (e.g. a reduced rate)
    TAX    NUMERIC DEFAULT 0,              -- 税率 %
    PRIMARY KEY (KAISYA, CD)
);

INSERT INTO TENPO (KAISYA, CD, NM) VALUES
    (1, 1, '本店')
    ON CONFLICT DO NOTHING;

INSERT INTO TAXMF (KAISYA, CD, NM, SDATE, BUMON, TAX) VALUES
    (1, 1, '消費税 3%', 19890401, 0, 3),
    (1, 2, '消費税 5%', 19970401, 0, 5),
    (1, 3, '消費税 8%', 20140401, 0, 8),
    (1, 4, '消費税 10%', 20191001, 0, 10)
    ON CONFLICT DO NOTHING;
