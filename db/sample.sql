-- Sample data: one hospital, one store, one user with both rights (U1) and one with none (U2).
INSERT INTO ps_hospital VALUES ('H1', 'City Hospital', 2, 2);
INSERT INTO ps_store VALUES ('ST1', 'H1', 'Main Pharmacy Store', 0, 'N', 'S', 1001);
INSERT INTO ps_user VALUES ('U1', 'H1', 'Store Keeper'), ('U2', 'H1', 'Store Assistant');
INSERT INTO ps_userrights VALUES
    ('H1', 'U1', 'PS', 'S', 'ALLOW_EDIT_QUOTATION'),
    ('H1', 'U1', 'PS', 'S', 'ALLOW_DELETE_QUOTATION');

INSERT INTO ps_supplier VALUES
    ('SU1', 'ACME PHARMA DISTRIBUTORS', E'Payment within 30 days.\nDelivery within 7 days.'),
    ('SU2', 'MEDILINE TRADERS', E'Advance payment.\nPrices include freight.'),
    ('SU3', 'HEALTH CARE AGENCIES', NULL);

INSERT INTO ps_manufacturer VALUES ('MF1', 'SUN LABORATORIES'), ('MF2', 'CIPLA REMEDIES'), ('MF3', 'GLOBAL SURGICALS');
INSERT INTO ps_category VALUES ('MC1', 'TAB', 'Y', 'Y'), ('MC2', 'SYR', 'Y', 'Y'), ('MC3', 'CONS', 'Y', 'N');
INSERT INTO ps_unit VALUES ('UN1', 'STRIP'), ('UN2', 'BOTTLE'), ('UN3', 'NOS');

INSERT INTO ps_item VALUES
    ('IT1', 'PARACETAMOL 500MG TAB', 'PCM500', 'MC1', 'MF1', 'UN1', 'P', 'P', 'N'),
    ('IT2', 'AMOXICILLIN 250MG CAP', 'AMX250', 'MC1', 'MF2', 'UN1', 'B', 'N', 'N'),
    ('IT3', 'COUGH SYRUP 100ML', 'CSY100', 'MC2', 'MF2', 'UN2', 'N', 'N', 'N'),
    ('IT4', 'SURGICAL GLOVES', 'GLV001', 'MC3', 'MF3', 'UN3', 'B', 'B', 'N');

INSERT INTO ps_itemstock VALUES
    ('ST1', 'IT1', 500, 10.50, 15.00, 15.00),
    ('ST1', 'IT2', 200, 42.00, 60.00, 60.00),
    ('ST1', 'IT3', 80, 55.00, 75.00, 75.00),
    ('ST1', 'IT4', 1000, 4.25, 6.00, 6.00);

INSERT INTO ps_supplieritem VALUES ('SU1', 'IT1'), ('SU1', 'IT2'), ('SU1', 'IT3'), ('SU2', 'IT3'), ('SU2', 'IT4');

INSERT INTO ps_tax VALUES
    ('TX1', 'GST 5%', 5, 4.76, 'N', 5),
    ('TX2', 'GST 12%', 12, 10.71, 'Y', 12),
    ('TX3', 'EXEMPT', 0, 0, 'N', 0);
