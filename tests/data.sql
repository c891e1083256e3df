-- The tests' own data: two categories, four generics (one with a long name, one with no lines),
-- quotations from suppliers and from a manufacturer in March 2026 and one in April.
TRUNCATE selection_level, quotation_line, quotation, item, generic, med_category, manufacturer, supplier, tax,
         hospital_settings, store_params;

INSERT INTO hospital_settings (hon_decimal) VALUES (2);
INSERT INTO store_params (psn_storecounter, psn_grnqtydecimal) VALUES ('1', 1);

INSERT INTO med_category (medcatcode, medcatdesc, mcc_alias) VALUES ('AB', 'ANTI BIOTICS', 'ANTIB'), ('AN', 'ANALGESICS', 'ANALG');
INSERT INTO generic (cm_code, cmc_desc, medcatcode) VALUES
    ('G1', 'AMOXICILLIN', 'AB'),
    ('G2', 'PARACETAMOL', 'AN'),
    ('G3', 'AMOXICILLIN AND CLAVULANIC ACID COMBINATION', 'AB'),
    ('G4', 'IBUPROFEN', 'AN');
INSERT INTO manufacturer (mfc_code, mfc_desc) VALUES ('M1', 'CIPLA LABS'), ('M2', 'SUN PHARMA');
INSERT INTO supplier (su_code, suc_name) VALUES ('S1', 'CITY DRUG HOUSE'), ('S2', 'MEDI DISTRIBUTORS');
INSERT INTO tax (txc_code, txc_desc) VALUES ('T5', 'GST 5');
INSERT INTO item (itc_slno, itc_desc, cm_code, mfc_code) VALUES
    (101, 'AMOXIL 250 CAP', 'G1', 'M1'),
    (102, 'MOXIKIND 500 CAP', 'G1', 'M2'),
    (201, 'CALPOL 500 TAB', 'G2', 'M1'),
    (301, 'AUGMENTIN 625 TAB', 'G3', 'M2');
INSERT INTO quotation (quc_slno, quc_date, su_code, quc_mfcode) VALUES
    (1, '2026-03-10', 'S1', NULL),
    (2, '2026-03-12', NULL, 'M2'),
    (3, '2026-03-20', 'S2', NULL),
    (4, '2026-04-15', 'S1', NULL);
-- netfigure: 1/101 12.5; 2/101 10.3090...; 2/102 11.55; 1/201 2.1; 3/201 2.0; 3/301 22.4; 4/201 (April) 1.05.
INSERT INTO quotation_line (quc_slno, itc_slno, qun_qty, qun_freeqty, qun_rate, txc_code, qun_taxper, qun_disper) VALUES
    (1, 101, 10.26, 0, 12.5, NULL, 0, 0),
    (2, 101, 100, 10, 12, 'T5', 5, 10),
    (2, 102, 50, 0, 11, 'T5', 5, 0),
    (1, 201, 200, 0, 2, 'T5', 5, 0),
    (3, 201, 200, 20, 2.2, NULL, 0, 0),
    (3, 301, 30, 0, 20, 'T5', 12, 0),
    (4, 201, 100, 0, 1, 'T5', 5, 0);
