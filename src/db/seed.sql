-- Seed data: one hospital, two stores with outlets, items, stock, orders, receipts, issues,
-- pending requisitions and a few indents (authorised, linked with a quotation, cancelled, open).
INSERT INTO hospital VALUES ('H01', 'General Hospital', 2, 2);
INSERT INTO finyear SELECT y || '-' || (y + 1) % 100, make_date(y, 4, 1), make_date(y + 1, 3, 31) FROM generate_series(2000, 2060) y;
INSERT INTO pharmacystore VALUES ('ST01', 'Main Store', 'H01', 90, 'N'), ('ST02', 'Surgical Store', 'H01', 30, 'N');
INSERT INTO users VALUES ('U01', 'Anita Rao'), ('U02', 'Vikram Das');
INSERT INTO medicinetype VALUES ('TAB', 'Tablet'), ('CAP', 'Capsule'), ('INJ', 'Injection'), ('SYR', 'Syrup'), ('CON', 'Consumable');
INSERT INTO medcategory VALUES ('ANTI', 'Antibiotics'), ('ANAL', 'Analgesics'), ('VITA', 'Vitamins'), ('CARD', 'Cardiac'), ('SURG', 'Surgical');
INSERT INTO outlet VALUES ('OP01', 'OP Pharmacy', 'ST01'), ('IP01', 'IP Pharmacy', 'ST01'), ('ER01', 'Emergency Pharmacy', 'ST01'), ('SO01', 'Theatre Outlet', 'ST02');
INSERT INTO supplier VALUES ('SU01', 'Medline Distributors'), ('SU02', 'Apex Pharma'), ('SU03', 'City Surgicals');
INSERT INTO item VALUES
    ('IT001', 'Paracetamol 500mg Tab', 'Strip', 'SU01', 'TAB', 'ANAL', 'A'),
    ('IT002', 'Amoxicillin 250mg Cap', 'Strip', 'SU02', 'CAP', 'ANTI', 'A'),
    ('IT003', 'Ceftriaxone 1g Inj', 'Vial', 'SU02', 'INJ', 'ANTI', 'B'),
    ('IT004', 'Vitamin B Complex Syrup', 'Bottle', 'SU01', 'SYR', 'VITA', 'C'),
    ('IT005', 'Atorvastatin 10mg Tab', 'Strip', 'SU02', 'TAB', 'CARD', 'B'),
    ('IT006', 'Ibuprofen 400mg Tab', 'Strip', 'SU01', 'TAB', 'ANAL', 'B'),
    ('IT007', 'Azithromycin 500mg Tab', 'Strip', 'SU02', 'TAB', 'ANTI', 'A'),
    ('IT008', 'Ondansetron 4mg Inj', 'Ampoule', 'SU03', 'INJ', 'ANAL', 'C'),
    ('IT009', 'Surgical Gloves 7.5', 'Pair', 'SU03', 'CON', 'SURG', 'C'),
    ('IT010', 'Metoprolol 25mg Tab', 'Strip', 'SU02', 'TAB', 'CARD', 'A');
INSERT INTO storestock VALUES
    ('ST01', 'IT001', 500, 200), ('ST01', 'IT002', 50, 100), ('ST01', 'IT003', 20, 40), ('ST01', 'IT004', 80, 50),
    ('ST01', 'IT005', 10, 60), ('ST01', 'IT006', 300, 100), ('ST01', 'IT007', 0, 30), ('ST01', 'IT010', 100, 100),
    ('ST02', 'IT009', 40, 100), ('ST02', 'IT008', 10, 5);
INSERT INTO outletstock VALUES
    ('OP01', 'IT001', 20, 50), ('OP01', 'IT002', 40, 30), ('OP01', 'IT004', 5, 10), ('OP01', 'IT006', 60, 40),
    ('IP01', 'IT003', 4, 10), ('IP01', 'IT005', 25, 20), ('SO01', 'IT009', 10, 20);
INSERT INTO purchaseorder VALUES
    ('PO/0001', CURRENT_DATE - 7, 'ST01', 'IT005', 'SU02', 100, 40, 'N'),
    ('PO/0002', CURRENT_DATE - 20, 'ST01', 'IT002', 'SU02', 200, 200, 'Y');
INSERT INTO purchasereceipt VALUES
    ('GRN/0001', 'B-7001', CURRENT_DATE - 100, 'ST01', 'SU01', 'IT001', 'PC101', 10.50, 100, 'Strip', 0, NULL),
    ('GRN/0002', 'B-7102', CURRENT_DATE - 60, 'ST01', 'SU01', 'IT001', 'PC102', 11.00, 200, 'Strip', 10, 'Strip'),
    ('GRN/0003', 'B-7203', CURRENT_DATE - 30, 'ST01', 'SU02', 'IT001', 'PC103', 11.25, 150, 'Strip', 0, NULL),
    ('GRN/0004', 'B-7304', CURRENT_DATE - 5, 'ST01', 'SU01', 'IT001', 'PC104', 11.50, 50, 'Strip', 5, 'Strip'),
    ('GRN/0005', 'B-7405', CURRENT_DATE - 15, 'ST01', 'SU01', 'IT006', 'IB201', 4.75, 300, 'Strip', 0, NULL);
INSERT INTO issue VALUES
    ('ISS/0001', CURRENT_DATE - 10, 'ST01', 'OP01', 'IT001', 40),
    ('ISS/0002', CURRENT_DATE - 45, 'ST01', 'IP01', 'IT001', 60),
    ('ISS/0003', CURRENT_DATE - 200, 'ST01', 'OP01', 'IT001', 500),
    ('ISS/0004', CURRENT_DATE - 10, 'ST02', 'SO01', 'IT001', 7);
INSERT INTO storereq VALUES
    ('SRQ001', 'OR/0001', CURRENT_DATE - 3, 'ST01', 'OP01', 'OP Pharmacy'),
    ('SRQ002', 'OR/0002', CURRENT_DATE - 2, 'ST01', 'IP01', 'IP Pharmacy'),
    ('SRQ003', 'SR/0001', CURRENT_DATE - 2, 'ST01', NULL, 'Ward 3'),
    ('SRQ004', 'SR/0002', CURRENT_DATE - 1, 'ST01', NULL, 'ICU');
INSERT INTO storereqdetail (src_slno, it_code, srn_qty) VALUES
    ('SRQ001', 'IT001', 100), ('SRQ001', 'IT004', 20), ('SRQ002', 'IT003', 15),
    ('SRQ003', 'IT002', 50), ('SRQ003', 'IT006', 30), ('SRQ004', 'IT007', 10), ('SRQ004', 'IT005', 15);
INSERT INTO indentmast (inc_slno, in_no, ind_date, st_code, ou_code, inc_type, inc_remark, us_code, ind_finyear, inc_mhcode, inc_mark, inc_cancel) VALUES
    ('H0100000001', 'ST01/IND/000001', CURRENT_DATE - 4, 'ST01', 'OP01', 'S', 'Authorised indent', 'U01', NULL, 'H01', 'Y', 'N'),
    ('H0100000002', 'ST01/IND/000002', CURRENT_DATE - 3, 'ST01', NULL, 'R', 'Quoted indent', 'U01', NULL, 'H01', 'N', 'N'),
    ('H0100000003', 'ST01/IND/000003', CURRENT_DATE - 2, 'ST01', 'IP01', 'S', 'Cancelled indent', 'U02', NULL, 'H01', 'N', 'Y'),
    ('H0100000004', 'ST01/IND/000004', CURRENT_DATE - 1, 'ST01', 'OP01', 'S', 'Open indent', 'U01', NULL, 'H01', 'N', 'N'),
    ('H0100000005', 'ST02/IND/000001', CURRENT_DATE - 1, 'ST02', 'SO01', 'S', 'Theatre gloves', 'U02', NULL, 'H01', 'N', 'N');
UPDATE indentmast SET ind_finyear = (SELECT fy_code FROM finyear WHERE ind_date BETWEEN fyd_from AND fyd_to);
INSERT INTO indentdetail (inc_slno, it_code, inn_qty, inn_ordqty, ind_date, su_code, qu_no) VALUES
    ('H0100000001', 'IT001', 10, 10, CURRENT_DATE - 4, 'SU01', NULL),
    ('H0100000002', 'IT002', 20, 20, CURRENT_DATE - 3, 'SU02', 'QT/0001'),
    ('H0100000003', 'IT004', 12, 12, CURRENT_DATE - 2, 'SU01', NULL),
    ('H0100000004', 'IT006', 15, 15, CURRENT_DATE - 1, 'SU01', NULL),
    ('H0100000004', 'IT010', 5, 5, CURRENT_DATE - 1, 'SU02', NULL),
    ('H0100000005', 'IT009', 30, 30, CURRENT_DATE - 1, 'SU03', NULL);
INSERT INTO series VALUES ('IND/ST01', 4), ('IND/ST02', 1), ('INC/H01', 5);
