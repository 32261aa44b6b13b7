-- CEAMTF: data database. Only the parts this module touches: Blocchi (one block of
-- measures per channel) and Misure (the measures of a block, joined on NumBlocco).

CREATE TABLE Blocchi (
    NumBlocco   int PRIMARY KEY,
    IDCanale    varchar(20),
    DataInizio  datetime
)
GO

CREATE TABLE Misure (
    NumBlocco  int,
    DataOra    datetime,
    Valore     real
)
GO
