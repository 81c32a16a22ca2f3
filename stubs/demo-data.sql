-- Stand-in data: what the rest of the EMR (admissions, the nurses who record brought drugs, the
-- frequency master) would have stored. Doctors D001 and D002; each patient's drugs in one state.
INSERT INTO frequency (freq_code, freq_desc, hours_between) VALUES
    ('BD', 'Twice daily', 12), ('TDS', 'Thrice daily', 8), ('OD', 'Once daily', 24);
INSERT INTO frequency_slot (freq_code, slot_no, fmc_desc) VALUES
    ('BD', 1, 'Morning'), ('BD', 2, 'Night'),
    ('TDS', 1, 'Morning'), ('TDS', 2, 'Afternoon'), ('TDS', 3, 'Night'),
    ('OD', 1, 'Morning');

INSERT INTO patient (pt_no, pt_name, birth_date) VALUES
    ('P1001', 'Anil Kumar', '1961-03-14'), ('P1002', 'Mary Joseph', '1975-08-02'),
    ('P1003', 'Ravi Menon', '1950-11-23'), ('P1004', 'Sara Thomas', '1988-01-30');
INSERT INTO admission (ip_no, pt_no, do_code, nurse_station) VALUES
    ('IP1001', 'P1001', 'D001', 'Ward 2 North'), ('IP1002', 'P1002', 'D001', 'Ward 3 South'),
    ('IP1003', 'P1003', 'D002', 'ICU'), ('IP1004', 'P1004', 'D002', 'Ward 2 North');

INSERT INTO brought_drug (ip_no, req_date, item_order, generic_code, generic_name, med_code, med_name, med_categ,
        med_strength, qty, qty_uom, qty_uom_code, freq_code, freq_text, dose_times, route, route_code, dose_time,
        remarks, period, period_type, total, status, verify, reject, reject_remarks, approved) VALUES
    -- new: awaiting the pharmacist
    ('IP1001', now() - interval '1 day', 1, 'G01', 'Paracetamol', 'M01', 'Calpol 500', '', '500 mg', 1, 'Tablet', 'U01',
        'BD', 'Twice daily', '["08:00 AM","08:00 PM"]', 'Oral', 'R01', '08:00 AM', 'After food', 5, 'D', 10, 'Continue', 'N', false, '', 'N'),
    ('IP1001', now() - interval '1 day', 2, 'G02', 'Metformin', 'M02', 'Glycomet 500', '', '500 mg', 1, 'Tablet', 'U01',
        'TDS', 'Thrice daily', '', 'Oral', 'R01', '07:00 AM', '', 2, 'W', 42, 'Continue', 'N', false, '', 'N'),
    ('IP1003', now() - interval '2 hours', 2, 'G05', 'Amlodipine', 'M05', 'Amlong 5', '', '5 mg', 1, 'Tablet', 'U01',
        'OD', 'Once daily', '', 'Oral', 'R01', '09:00 AM', '', 1, 'M', 30, 'Continue', 'N', false, '', 'N'),
    -- verified, rejected, and an insulin verified: awaiting the doctor
    ('IP1002', now() - interval '2 days', 1, 'G03', 'Atorvastatin', 'M03', 'Atorva 10', '', '10 mg', 1, 'Tablet', 'U01',
        'OD', 'Once daily', '["09:00 PM"]', 'Oral', 'R01', '09:00 PM', '', 10, 'D', 10, 'Continue', 'Y', false, '', 'N'),
    ('IP1002', now() - interval '2 days', 2, 'G04', 'Ranitidine', 'M04', 'Zinetac 150', '', '150 mg', 1, 'Tablet', 'U01',
        'BD', 'Twice daily', '["08:00 AM","08:00 PM"]', 'Oral', 'R01', '08:00 AM', '', 5, 'D', 10, 'Continue', 'N', true, 'Strip expired', 'N'),
    ('IP1002', now() - interval '2 days', 3, 'G06', 'Insulin regular', 'M06', 'Actrapid', 'I', '40 IU/ml', 8, 'Units', 'U02',
        NULL, 'Before meals', '["07:30 AM","12:30 PM","07:30 PM"]', 'Subcutaneous', 'R02', '07:30 AM', '', 7, 'D', 21, 'Continue', 'Y', false, '', 'N'),
    ('IP1003', now() - interval '1 day', 1, 'G07', 'Aspirin', 'M07', 'Ecosprin 75', '', '75 mg', 1, 'Tablet', 'U01',
        'OD', 'Once daily', '["10:00 AM"]', 'Oral', 'R01', '10:00 AM', 'After food', 30, 'D', 30, 'Continue', 'Y', false, '', 'N'),
    -- approved: on the schedule already
    ('IP1004', now() - interval '3 days', 1, 'G01', 'Paracetamol', 'M01', 'Calpol 500', '', '500 mg', 1, 'Tablet', 'U01',
        'TDS', 'Thrice daily', '["06:00 AM","02:00 PM","10:00 PM"]', 'Oral', 'R01', '06:00 AM', '', 3, 'D', 9, 'Continue', 'Y', false, '', 'Y');
