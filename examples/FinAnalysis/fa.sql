-- Tables of the financial-analysis example (columns as in 006's DAOs), with the report JSON column
-- bankrupsy_json on Finanaliz, and one analysis of a debtor with three yearly statements.
CREATE TABLE IF NOT EXISTS Deptor (deptor_id uuid PRIMARY KEY, name text, inn text, a_address text, okpo text);
CREATE TABLE IF NOT EXISTS ManagerProcedure (manproc_id uuid PRIMARY KEY, deptor_id uuid);
CREATE TABLE IF NOT EXISTS Finanaliz (finanaliz_id uuid PRIMARY KEY, manproc_id uuid, "name" varchar(255),
  date_created timestamp, date_start timestamp, date_finish timestamp, step integer, unit varchar(50),
  active boolean, autocompute boolean, refinancing_rate double precision, author uuid);
ALTER TABLE Finanaliz ADD COLUMN IF NOT EXISTS bankrupsy_json text;
CREATE TABLE IF NOT EXISTS Finanaliz_data_nb (data_id uuid PRIMARY KEY, finanaliz_id uuid, date_pick timestamp,
  b1100 double precision, b1230 double precision, b1240 double precision, b1250 double precision, b1260 double precision,
  b1400 double precision, b1500 double precision, b1530 double precision, b1540 double precision,
  b1700 double precision, b2110 double precision);

INSERT INTO Deptor (deptor_id, name, inn, a_address, okpo) VALUES
  ('d0000000-0000-0000-0000-000000000001', 'ООО "Ромашка"', '7701234567', 'г. Москва, ул. Лесная, д. 5', '12345678')
  ON CONFLICT DO NOTHING;
INSERT INTO ManagerProcedure (manproc_id, deptor_id) VALUES
  ('a0000000-0000-0000-0000-000000000001', 'd0000000-0000-0000-0000-000000000001') ON CONFLICT DO NOTHING;
INSERT INTO Finanaliz (finanaliz_id, manproc_id, "name", date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate)
  VALUES ('f0000000-0000-0000-0000-000000000001', 'a0000000-0000-0000-0000-000000000001', 'Анализ ООО "Ромашка" 2021–2023',
  '2024-02-01', '2021-01-01', '2023-12-31', 12, 'тыс. руб.', TRUE, TRUE, 7.5) ON CONFLICT DO NOTHING;
INSERT INTO Finanaliz_data_nb (data_id, finanaliz_id, date_pick, b1100, b1230, b1240, b1250, b1260, b1400, b1500, b1530, b1540, b1700, b2110) VALUES
  ('e0000000-0000-0000-0000-000000000001', 'f0000000-0000-0000-0000-000000000001', '2021-12-31', 5600, 1800, 200, 500, 0, 1000, 2500, 0, 0, 9100, 16000),
  ('e0000000-0000-0000-0000-000000000002', 'f0000000-0000-0000-0000-000000000001', '2022-12-31', 5200, 2100, 150, 340, 0, 1200, 3900, 0, 0, 9000, 14800),
  ('e0000000-0000-0000-0000-000000000003', 'f0000000-0000-0000-0000-000000000001', '2023-12-31', 4800, 2600, 100, 120, 0, 1500, 5400, 0, 100, 8700, 11200)
  ON CONFLICT DO NOTHING;
