-- The tests' records: doctor TD1, patient T1 with two visits (9001 older than 9002); patient NOSUCH has none
USE emr;
REPLACE INTO DOCTOR VALUES ('TD1', 'Dr. Test Doctor', 'Test Clinic');
REPLACE INTO INFERTILITYSUMMARY VALUES
    (9001, 'T1', 'TD1', 1, '2026-11-02', 'First visit: tubal patency normal.'),
    (9002, 'T1', 'TD1', 2, '2026-12-01', 'Second visit: follicle 18 mm.');
