-- Data for trying the screen, loaded after schema.sql.
insert into adbranch values (1, 'Head Office'), (2, 'City Branch');
insert into adposting values ('20251231');

insert into glaccts values
  (1, 'V001', 'Alpha Supplies'), (1, 'V002', 'Beta Traders'), (1, 'B001', 'City Bank Current A/c'), (1, 'C001', 'Cash in Hand'),
  (2, 'V001', 'Alpha Supplies'), (2, 'V002', 'Beta Traders'), (2, 'B001', 'City Bank Current A/c'), (2, 'C001', 'Cash in Hand');

-- Purchase invoices: each credits its vendor, under refno = the invoice no.
insert into gltran (brancode, vochtype, vochno, vochdate, tranno, trantype, acctcode, refno, drcrtype, drcrsign, amount, dramount, cramount, iscancel) values
  (1, 'PINV', '00000001', '2026-01-10', 1, 'INVOICE', 'V001', 'INV-101', 'CR', -1, 1000, 0, 1000, 0),
  (1, 'PINV', '00000002', '2026-01-20', 1, 'INVOICE', 'V001', 'INV-102', 'CR', -1, 2500, 0, 2500, 0),
  (1, 'PINV', '00000003', '2026-02-05', 1, 'INVOICE', 'V001', 'INV-103', 'CR', -1, 800, 0, 800, 0),
  (1, 'PINV', '00000004', '2026-02-01', 1, 'INVOICE', 'V002', 'INV-201', 'CR', -1, 1200, 0, 1200, 0),
  (1, 'PINV', '00000005', '2026-02-03', 1, 'INVOICE', 'V002', 'INV-202', 'CR', -1, 600, 0, 600, 0);

-- A debit note takes 100 off INV-101.
insert into gltranlink values (1, 'DNOT', '00000001', 'INV-101', 'V001', 100, null, null, 0);

-- A stored payment: 1000 of INV-102 paid from the bank.
insert into glmast values (1, 'VPAY', '00000001', '2026-02-15', 'V001', 'B001', 'CHQ-5001', '2026-02-15', 'City Bank', 1000, 0, 0, 0, null, null);
insert into gltran values
  (1, 'VPAY', '00000001', '2026-02-15', 1, 'INVOICEPAYMENT', 'V001', 'INV-102', null, null, 'INV-102', 2500, 0, 2500, 0, 0, 2500, 1000, 1500, 'DR', 1, 1000, 1000, 0, 0),
  (1, 'VPAY', '00000001', '2026-02-15', 2, 'PAYMENT', 'B001', '00000001', null, null, null, 0, 0, 0, 0, 0, 0, 0, 0, 'CR', -1, 1000, 0, 1000, 0);
