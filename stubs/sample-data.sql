-- Sample data standing in for what other parts of the hospital system write (hospital, user
-- rights and procedure groups, labs, procedures, scheme rates, patients, bills); loaded by the
-- start after src/App_Data/schema.sql. Sign in as user U1, hospital H1, lab LAB.
INSERT INTO hospital VALUES ('H1', 2);

INSERT INTO menu_right VALUES ('H1', 'U1', 'LR', 'S', 'Outside Lab Delivery Marking');

INSERT INTO procedure_group VALUES ('BIO', 'BIOCHEMISTRY'), ('HAE', 'HAEMATOLOGY'), ('SER', 'SEROLOGY');
INSERT INTO user_procedure_group VALUES ('U1', 'LR', 'BIO'), ('U1', 'LR', 'HAE'), ('U1', 'LR', 'SER');

INSERT INTO lab VALUES
    ('LAB', 'Main Laboratory', NULL, false),
    ('OL1', 'City Reference Lab', 'SC1', true),
    ('OL2', 'National Diagnostics', 'SC2', true);

INSERT INTO procedure VALUES
    ('P01', 'Thyroid Profile', 'BIO', 'OL1'),
    ('P02', 'Vitamin D', 'BIO', 'OL2'),
    ('P03', 'Haemoglobin Electrophoresis', 'HAE', 'OL1'),
    ('P04', 'Dengue Serology', 'SER', 'OL2'),
    ('P05', 'Blood Sugar', 'BIO', NULL),
    ('S01', 'TSH', 'BIO', NULL);

INSERT INTO procedure_lab VALUES
    ('H1', 'P01', 'OL1', 1), ('H1', 'P01', 'OL2', 2),
    ('H1', 'P02', 'OL2', 1), ('H1', 'P02', 'OL1', 2),
    ('H1', 'P03', 'OL1', 1),
    ('H1', 'P04', 'OL2', 1), ('H1', 'P04', 'OL1', 2);

INSERT INTO scheme_rate VALUES
    ('SC1', 'H1', 'P01', 450), ('SC2', 'H1', 'P01', 480),
    ('SC1', 'H1', 'P02', 1150), ('SC2', 'H1', 'P02', 1100),
    ('SC1', 'H1', 'P03', 1900),
    ('SC1', 'H1', 'P04', 800), ('SC2', 'H1', 'P04', 750);

INSERT INTO patient VALUES
    ('PT001', 'John Mathew', '1980-05-12'),
    ('PT002', 'Anita Sharma', '1992-09-01'),
    ('PT003', 'Rahul Nair', '1965-01-23');

INSERT INTO bill VALUES
    ('B1001', date_trunc('minute', localtimestamp) - interval '6 days', 'PT001', 'O', 'GEN', 'Cash'),
    ('B1002', date_trunc('minute', localtimestamp) - interval '3 days', 'PT002', 'I', 'WRD', 'Credit'),
    ('B1003', date_trunc('minute', localtimestamp) - interval '1 day', 'PT003', 'O', 'GEN', 'Cash'),
    ('B1004', date_trunc('minute', localtimestamp) - interval '20 days', 'PT001', 'O', 'GEN', 'Cash');

INSERT INTO bill_test VALUES
    ('T001', 'B1001', 'P01', 'S01', 'LAB', NULL, 1250.5),
    ('T002', 'B1001', 'P05', NULL, 'LAB', NULL, 150),
    ('T003', 'B1002', 'P02', NULL, 'LAB', NULL, 2400),
    ('T004', 'B1002', 'P03', NULL, 'LAB', NULL, 3200.75),
    ('T005', 'B1003', 'P04', NULL, 'LAB', NULL, 1800),
    ('T006', 'B1003', 'P01', NULL, 'LAB', NULL, 1250.5),
    ('T007', 'B1004', 'P02', NULL, 'LAB', NULL, 2400);
