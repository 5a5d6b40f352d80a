-- The operation log that Record reads and deletes.
CREATE TABLE IF NOT EXISTS OperateRecord (
    A01_Id serial PRIMARY KEY,
    A02_cComputer text NOT NULL,
    A03_cUserName text NOT NULL,
    A04_cTime text NOT NULL,
    A05_cOperate text NOT NULL
);
