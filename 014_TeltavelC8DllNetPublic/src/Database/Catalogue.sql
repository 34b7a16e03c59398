-- Catalogue of the coil engine: geometries, materials, manifolds, fluids and refrigerants.
-- The engine makes Database/Catalogue.db from this script when the file is missing.
-- Modalita: the calculation modalities a geometry serves (1 heating, 2 cooling, 3 direct expansion,
-- 4 condenser, 5 pump evaporator, 6 steam).
CREATE TABLE Geometries (Id INTEGER PRIMARY KEY, Descrizione TEXT NOT NULL, Modalita TEXT NOT NULL,
  TubeDiameter REAL NOT NULL, TubePitch REAL NOT NULL, RowPitch REAL NOT NULL,
  MinFinPitch REAL NOT NULL, MaxFinPitch REAL NOT NULL, MaxRows INTEGER NOT NULL);
INSERT INTO Geometries VALUES (1, 'P25x22 - tube 3/8"', ',1,2,3,4,5,', 9.52, 25.0, 21.65, 1.6, 4.0, 8);
INSERT INTO Geometries VALUES (2, 'P30x26 - tube 1/2"', ',1,2,3,4,5,6,', 12.7, 30.0, 26.0, 1.8, 4.0, 10);
INSERT INTO Geometries VALUES (3, 'P60x30 - tube 5/8"', ',1,2,6,', 15.88, 60.0, 30.0, 2.5, 5.0, 6);
INSERT INTO Geometries VALUES (4, 'P19x16 - tube 5/16"', ',3,4,5,', 7.94, 19.05, 16.5, 1.4, 3.0, 6);

CREATE TABLE Materials (Id INTEGER PRIMARY KEY, Description TEXT NOT NULL, Conductivity REAL NOT NULL);
INSERT INTO Materials VALUES (1, 'Copper', 385.0);
INSERT INTO Materials VALUES (2, 'Aluminium', 205.0);
INSERT INTO Materials VALUES (3, 'Pre-painted aluminium', 200.0);
INSERT INTO Materials VALUES (4, 'Cupronickel 90/10', 50.0);
INSERT INTO Materials VALUES (5, 'Stainless steel AISI 304', 16.2);

CREATE TABLE Manifolds (Id INTEGER PRIMARY KEY, Descrizione TEXT NOT NULL, Diameter REAL NOT NULL);
INSERT INTO Manifolds VALUES (1, 'Copper 22x1', 20.0);
INSERT INTO Manifolds VALUES (2, 'Copper 28x1', 26.0);
INSERT INTO Manifolds VALUES (3, 'Copper 35x1.2', 32.6);
INSERT INTO Manifolds VALUES (4, 'Copper 42x1.2', 39.6);
INSERT INTO Manifolds VALUES (5, 'Copper 54x1.5', 51.0);

-- FluidType as EC6FluidTypes; IndFluido is the fluid's index in the fluid-property service, which loads it from
-- FileName (under Database/).
CREATE TABLE Fluids (Id INTEGER PRIMARY KEY, Descrizione TEXT NOT NULL, FluidType INTEGER NOT NULL,
  IndFluido INTEGER NOT NULL, FileName TEXT NOT NULL, MinConcentration REAL NOT NULL, MaxConcentration REAL NOT NULL);
INSERT INTO Fluids VALUES (1, 'Water', 0, 1, 'Fluids/water.txt', 0, 0);
INSERT INTO Fluids VALUES (2, 'Ethylene glycol', 1, 2, 'Fluids/ethyleneglycol.txt', 10, 60);
INSERT INTO Fluids VALUES (3, 'Propylene glycol', 2, 3, 'Fluids/propyleneglycol.txt', 10, 60);
INSERT INTO Fluids VALUES (4, 'Steam', 4, 4, 'Fluids/steam.txt', 0, 0);

CREATE TABLE Refrigerants (Id INTEGER PRIMARY KEY, Name TEXT NOT NULL, Descrizione TEXT NOT NULL,
  IndFluido INTEGER NOT NULL, FileName TEXT NOT NULL, MolarMass REAL NOT NULL, NormalBoilingPoint REAL NOT NULL,
  LatentHeatNbp REAL NOT NULL, CriticalTemperature REAL NOT NULL);
INSERT INTO Refrigerants VALUES (1, 'R134a', 'HFC, single component', 11, 'Fluids/r134a.txt', 102.03, -26.07, 217.0, 101.06);
INSERT INTO Refrigerants VALUES (2, 'R410A', 'HFC blend R32/R125', 12, 'Fluids/r410a.txt', 72.58, -51.44, 276.0, 71.34);
INSERT INTO Refrigerants VALUES (3, 'R32', 'HFC, single component', 13, 'Fluids/r32.txt', 52.02, -51.65, 382.0, 78.11);
INSERT INTO Refrigerants VALUES (4, 'R407C', 'HFC blend R32/R125/R134a', 14, 'Fluids/r407c.txt', 86.20, -43.63, 250.0, 86.03);
INSERT INTO Refrigerants VALUES (5, 'R717', 'Ammonia', 15, 'Fluids/r717.txt', 17.03, -33.33, 1370.0, 132.25);
