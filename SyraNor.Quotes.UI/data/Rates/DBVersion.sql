CREATE TABLE DBVersion (Major LONG, Minor LONG, Revision LONG, Modified_Date DATETIME);
INSERT INTO DBVersion VALUES (1, 0, 0, '2010-01-01 00:00:00');
