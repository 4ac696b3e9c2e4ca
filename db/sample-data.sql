-- Sample data, dated from the day it is loaded so that today's list is not empty.
INSERT INTO doctor VALUES
    ('D01', 'ANIL KUMAR', 'Dr.', 'Cardiology'),
    ('D02', 'MEERA NAIR', 'Dr.', 'Obstetrics & Gynaecology'),
    ('D03', 'JOHN MATHEW', 'Dr.', 'General Medicine');

INSERT INTO patient VALUES
    ('P1001', 'Mr.', 'Ravi Shankar'),
    ('P1002', 'Mrs', 'Lakshmi D''Souza'),
    ('P1003', 'Ms.', 'Anjali Das'),
    ('P1004', 'Mr.', 'Thomas George'),
    ('P1005', 'Mrs.', 'Fathima Beevi');

INSERT INTO visit_chart VALUES
    ('P1001', 'V101', 'O', 'D01', current_date,     current_date + time '09:30', NULL),
    ('P1002', 'V102', 'O', 'D02', current_date,     NULL, NULL),
    ('P1003', 'V103', 'I', 'D01', current_date,     current_date + time '14:05:09', NULL),
    ('P1004', 'V104', 'O', 'D03', current_date,     current_date + time '10:00', current_date + time '16:00'),
    ('P1005', 'V105', 'I', 'D02', current_date,     NULL, NULL),
    ('P1004', 'V096', 'O', 'D01', current_date - 1, current_date - 1 + time '11:20', NULL),
    ('P1002', 'V097', 'I', 'D03', current_date - 1, current_date - 1 + time '08:45', NULL),
    ('P1005', 'V090', 'O', 'D02', current_date - 3, current_date - 3 + time '12:00', NULL);
