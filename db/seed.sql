-- Master data to try the screen with; HO code HO1.
INSERT INTO LD_DEPARTMENT VALUES ('D01', 'Nursing'), ('D02', 'Housekeeping'), ('D03', 'Kitchen');
INSERT INTO LD_EMPLOYEE VALUES
    ('E001', 'Anna Joseph', 'D01'), ('E002', 'Ravi Kumar', 'D01'),
    ('E003', 'Maria Thomas', 'D02'), ('E004', 'Suresh Nair', 'D03');
INSERT INTO LD_UNIFORM_ITEM VALUES ('U01', 'Scrub Top'), ('U02', 'Scrub Trouser'), ('U03', 'Apron'), ('U04', 'Lab Coat');
INSERT INTO LD_UNIFORM_ISSUE VALUES
    ('E001', 'U01', 4), ('E001', 'U02', 4), ('E002', 'U01', 3), ('E002', 'U04', 2),
    ('E003', 'U03', 5), ('E004', 'U03', 6);
INSERT INTO LD_CANCEL_REASON VALUES ('R01', 'Entered by mistake'), ('R02', 'Wrong employee'), ('R03', 'Duplicate entry');
INSERT INTO LD_PARAMETER VALUES ('HO1', 'Y');
INSERT INTO DOC_COUNTER VALUES (5, 0);
