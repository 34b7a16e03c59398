-- Schema and a small data set of the exchanger database read by cRR and cCPdm.
-- cCPdm.Conn makes the database file welvavex.mdb (an SQLite file) in the startup folder from
-- this script when the file is missing or empty.
BEGIN TRANSACTION;

-- Rotary wheels: one row per diameter [mm] and wheel material (eRRMaterialRotora:
-- 0 non-hygroscopic, 1 metal, 2 hygroscopic), with the flow range [m3/h] and housing B x H [mm].
CREATE TABLE RR (idRR INT PRIMARY KEY, srednica_mm INT, rodzaj_wirnika INT, V_min INT, V_max INT,
    B_min INT, B_max INT, H_min INT, H_max INT);

-- Wheel performance: flow Vn [m3/h], ratio r = Vw/Vn, supply and exhaust inlet temperatures
-- tn, tw [C], exhaust humidity fi_w [%]; pressure drop dP [Pa] at flow Vn and air temperature tn;
-- temperature (dry) and humidity (wet) efficiencies [%] of the supply and exhaust sides.
CREATE TABLE dane_RR (idRR INT, Vn INT, r DOUBLE, tn DOUBLE, tw DOUBLE, fi_w DOUBLE, dP INT,
    eta_dry DOUBLE, eta_wet DOUBLE, eta_w_dry DOUBLE, eta_w_wet DOUBLE);

-- Monthly mean outdoor temperatures [C] by city.
CREATE TABLE temperatury (idMiasto INT, idMiesiac INT, Temp_sr DOUBLE);

-- Cross-flow plate exchangers: width A_mm and length L_mm [mm], the coefficients a..e of the
-- exchanger's curves and its flow range [m3/h].
CREATE TABLE RC (A_mm INT, L_mm INT, a DOUBLE, b DOUBLE, c DOUBLE, d DOUBLE, e DOUBLE, V_min INT, V_max INT);

INSERT INTO RR VALUES
    (1, 500, 0, 500, 1600, 600, 800, 600, 800),
    (2, 500, 2, 500, 1600, 600, 800, 600, 800),
    (3, 700, 0, 1000, 3000, 800, 1000, 800, 1000),
    (4, 700, 1, 1000, 3000, 800, 1000, 800, 1000),
    (5, 700, 2, 1000, 3000, 800, 1000, 800, 1000);

-- Efficiencies of a 200 mm deep wheel with 1.9 mm fins by flow and ratio, from a counterflow
-- NTU model (NTU = 5.8 / v^0.6 on the smaller stream's face velocity v [m/s], half the wheel face
-- per stream); pressure drop at 20 C: dP = 40 v + 2 v^2.
CREATE TEMP TABLE wydajnosc (srednica_mm INT, Vn INT, r DOUBLE, eta_dry DOUBLE, eta_w_dry DOUBLE, dP INT);
INSERT INTO wydajnosc VALUES
    (500, 400, 0.8, 73.9, 92.4, 48), (500, 400, 1.0, 84.3, 84.3, 48), (500, 400, 1.2, 89.7, 74.8, 48),
    (500, 1000, 0.8, 67.0, 83.8, 129), (500, 1000, 1.0, 75.7, 75.7, 129), (500, 1000, 1.2, 80.3, 66.9, 129),
    (500, 1600, 0.8, 62.4, 78.0, 222), (500, 1600, 1.0, 70.1, 70.1, 222), (500, 1600, 1.2, 74.1, 61.8, 222),
    (700, 800, 0.8, 73.8, 92.2, 49), (700, 800, 1.0, 84.2, 84.2, 49), (700, 800, 1.2, 89.5, 74.6, 49),
    (700, 2000, 0.8, 66.9, 83.6, 132), (700, 2000, 1.0, 75.4, 75.4, 132), (700, 2000, 1.2, 80.0, 66.7, 132),
    (700, 3000, 0.8, 62.9, 78.6, 211), (700, 3000, 1.0, 70.6, 70.6, 211), (700, 3000, 1.2, 74.8, 62.3, 211);

-- Every wheel over the grid tn in (-30, 10, 35), tw in (0, 40), fi_w in (0, 100). The pressure drop
-- grows by 0.25 % per K. A hygroscopic wheel moves 0.85 of its temperature efficiency as moisture;
-- the others move moisture only by condensing it, more the colder the supply air (none from 10 C
-- up) and the more humid the exhaust air.
INSERT INTO dane_RR
SELECT RR.idRR, w.Vn, w.r, t.tn, x.tw, f.fi_w, CAST(ROUND(w.dP * (1 + 0.0025 * (t.tn - 20))) AS INT),
    w.eta_dry,
    CASE RR.rodzaj_wirnika WHEN 2 THEN 0.85 * w.eta_dry ELSE 0.5 * w.eta_dry * f.fi_w / 100 * MAX(0, 10 - t.tn) / 40 END,
    w.eta_w_dry,
    CASE RR.rodzaj_wirnika WHEN 2 THEN 0.85 * w.eta_w_dry ELSE 0.5 * w.eta_w_dry * f.fi_w / 100 * MAX(0, 10 - t.tn) / 40 END
FROM RR JOIN wydajnosc w ON w.srednica_mm = RR.srednica_mm,
    (SELECT -30 AS tn UNION ALL SELECT 10 UNION ALL SELECT 35) t,
    (SELECT 0 AS tw UNION ALL SELECT 40) x,
    (SELECT 0 AS fi_w UNION ALL SELECT 100) f;

DROP TABLE wydajnosc;

-- 1 Warszawa, 2 Gdańsk
INSERT INTO temperatury VALUES
    (1, 1, -1.8), (1, 2, -0.6), (1, 3, 3.0), (1, 4, 9.0), (1, 5, 14.3), (1, 6, 17.6),
    (1, 7, 19.6), (1, 8, 19.0), (1, 9, 14.0), (1, 10, 8.6), (1, 11, 3.7), (1, 12, -0.4),
    (2, 1, -0.9), (2, 2, -0.4), (2, 3, 2.5), (2, 4, 7.3), (2, 5, 12.2), (2, 6, 15.7),
    (2, 7, 18.0), (2, 8, 17.9), (2, 9, 13.6), (2, 10, 8.7), (2, 11, 4.0), (2, 12, 0.6);

INSERT INTO RC VALUES
    (300, 300, 68.5, -0.021, 0.0000061, 0.084, 0.000052, 150, 800),
    (400, 400, 71.2, -0.012, 0.0000019, 0.061, 0.000028, 250, 1400),
    (600, 600, 74.0, -0.0055, 0.00000041, 0.040, 0.0000093, 500, 3000),
    (600, 1200, 76.5, -0.0029, 0.00000011, 0.022, 0.0000026, 900, 5500);

COMMIT;
