-- Sample data for the example: two branches, a few items and parties, sales and returns over
-- the last months, dated relative to today, and the rights of the example's user.

insert into branches (brancode, brandesc) values (1, 'Head Office'), (2, 'City Branch');

insert into userrights (userid, menucode, access) values ('ADMIN', 'OE-SALEANAL', '1111111');

insert into icitems (itemcode, itemdesc, brandcode, branddesc, catedesc) values
    ('I001', 'Steel Bolt 10mm', 'B01', 'Acme', 'Hardware'),
    ('I002', 'Hex Nut, "M10"', 'B01', 'Acme', 'Hardware'),
    ('I003', 'Wall Paint 4L', 'B02', 'Colorex', 'Paints');

insert into glaccts01 (brancode, acctcode, acctdesc) values
    (1, 'C001', 'Alpha Traders'), (1, 'C002', 'Beta Builders'),
    (2, 'C001', 'Alpha Traders'), (2, 'C003', 'Gamma Stores');

insert into glmast01 (brancode, vochtype, vochno, vochdate, corrcode, reference, spercode, projcode) values
    (1, 'SLS', 1, current_date - 140, 'C001', 'PO-1001', 'S01', 1),
    (1, 'SLS', 2, current_date - 100, 'C002', 'PO-1002', 'S02', 2),
    (1, 'CSL', 3, current_date - 70, 'C001', 'CASH', 'S01', null),
    (1, 'SRT', 4, current_date - 40, 'C002', 'RET-1002', 'S02', 2),
    (2, 'SLS', 1, current_date - 120, 'C003', 'PO-2001', 'S03', 1),
    (2, 'SLS', 2, current_date - 35, 'C001', 'PO-2002', 'S03', null),
    (2, 'CSR', 3, current_date - 10, 'C003', 'CASH', 'S03', null),
    (2, 'SLS', 4, current_date - 5, 'C003', 'PO-2003', 'S03', 1);

insert into ictran01 (brancode, vochtype, vochno, tranno, vochdate, itemcode, qty, rate, amount,
    discpct, discamnt, staxpct, staxamnt, netamnt, pctrcode, pctrdesc, drcrsign, iscancel) values
    (1, 'SLS', 1, 1, current_date - 140, 'I001', 100, 2.5, 250, 0, 0, 5, 12.5, 262.5, 1, 'Retail', -1, null),
    (1, 'SLS', 1, 2, current_date - 140, 'I002', 200, 0.5, 100, 0, 0, 5, 5, 105, 1, 'Retail', -1, null),
    (1, 'SLS', 2, 1, current_date - 100, 'I003', 20, 30, 600, 10, 60, 5, 27, 567, 2, 'Projects', -1, null),
    (1, 'CSL', 3, 1, current_date - 70, 'I001', 40, 2.5, 100, 0, 0, 5, 5, 105, 1, 'Retail', -1, 0),
    (1, 'SRT', 4, 1, current_date - 40, 'I003', 2, 30, 60, 10, 6, 5, 2.7, 56.7, 2, 'Projects', 1, null),
    (2, 'SLS', 1, 1, current_date - 120, 'I002', 500, 0.5, 250, 0, 0, 5, 12.5, 262.5, 1, 'Retail', -1, null),
    (2, 'SLS', 2, 1, current_date - 35, 'I001', 60, 2.5, 150, 0, 0, 5, 7.5, 157.5, 1, 'Retail', -1, null),
    (2, 'CSR', 3, 1, current_date - 10, 'I002', 50, 0.5, 25, 0, 0, 5, 1.25, 26.25, 1, 'Retail', 1, null),
    (2, 'SLS', 4, 1, current_date - 5, 'I003', 10, 30, 300, 0, 0, 5, 15, 315, 2, 'Projects', -1, null),
    (2, 'SLS', 4, 2, current_date - 5, 'I001', 30, 2.5, 75, 0, 0, 5, 3.75, 78.75, 1, 'Retail', -1, 1);
