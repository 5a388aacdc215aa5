-- Oracle-only SQL the program uses, for PostgreSQL standing in for the Oracle server. Idempotent.

-- NVL(a, b): b when a is NULL; both sides of one type family (number/number, text/text), the result takes their common type.
CREATE OR REPLACE FUNCTION nvl(anycompatible, anycompatible) RETURNS anycompatible
    LANGUAGE sql IMMUTABLE AS 'SELECT COALESCE($1, $2)';

-- DUAL: one row, column DUMMY, for SELECT ... FROM DUAL.
CREATE OR REPLACE VIEW dual AS SELECT CAST('X' AS VARCHAR(1)) AS dummy;
