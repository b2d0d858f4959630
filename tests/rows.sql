DELETE FROM ProductLevel; DELETE FROM TransferDataType; DELETE FROM TransferDataLog;
INSERT INTO ProductLevel VALUES (1,'S1','One'),(2,'S2','Two');
INSERT INTO TransferDataType VALUES (1,'Sale');
INSERT INTO TransferDataLog VALUES (1,2,1,1,'a.zip','2026-03-01'),(1,2,1,2,'a.zip','2026-03-02'),(2,1,2,1,'o''k\\x.zip','2026-04-01');
