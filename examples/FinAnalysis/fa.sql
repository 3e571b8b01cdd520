-- One financial analysis of a debtor with three yearly statements, loaded over 006's schema
-- (006_GALRIRIXAMAData/sql/schema.sql; the report JSON goes to finanaliz.bankrupsy_json).
INSERT INTO Deptor (deptor_id, name, inn, a_address, okpo) VALUES
  ('d0000000-0000-0000-0000-000000000001', 'ООО "Ромашка"', '7701234567', 'г. Москва, ул. Лесная, д. 5', '12345678');
INSERT INTO ManagerProcedure (manproc_id, deptor_id) VALUES
  ('a0000000-0000-0000-0000-000000000001', 'd0000000-0000-0000-0000-000000000001');
INSERT INTO Finanaliz (finanaliz_id, manproc_id, "name", date_created, date_start, date_finish, step, unit, active, autocompute, refinancing_rate)
  VALUES ('f0000000-0000-0000-0000-000000000001', 'a0000000-0000-0000-0000-000000000001', 'Анализ ООО "Ромашка" 2021–2023',
  '2024-02-01', '2021-01-01', '2023-12-31', 12, 'тыс. руб.', TRUE, TRUE, 7.5);
INSERT INTO Finanaliz_data_nb (data_id, finanaliz_id, date_pick, b1100, b1230, b1240, b1250, b1260, b1400, b1500, b1530, b1540, b1700, b2110) VALUES
  ('e0000000-0000-0000-0000-000000000001', 'f0000000-0000-0000-0000-000000000001', '2021-12-31', 5600, 1800, 200, 500, 0, 1000, 2500, 0, 0, 9100, 16000),
  ('e0000000-0000-0000-0000-000000000002', 'f0000000-0000-0000-0000-000000000001', '2022-12-31', 5200, 2100, 150, 340, 0, 1200, 3900, 0, 0, 9000, 14800),
  ('e0000000-0000-0000-0000-000000000003', 'f0000000-0000-0000-0000-000000000001', '2023-12-31', 4800, 2600, 100, 120, 0, 1500, 5400, 0, 100, 8700, 11200);
