-- Demo rows for the example: two branches, their locations, a few items and adjustment types,
-- and stock adjustment entries (document type ADJ). Loading them replaces what the tables hold.
truncate adbranches, icloca, icitems, icadjtypes, ictran, icbatchmast, icbatchtran;
insert into adbranches values (1, 'Main Branch'), (2, 'City Branch');
insert into icloca values (1, 1, 'Main Store', 0), (2, 1, 'Back Store', 0), (3, 2, 'City Store', 0), (4, 1, 'Old Store', 1);
insert into icitems values (101, 'Sugar 1kg', 'PKT'), (102, 'Rice 5kg', 'BAG'), (103, 'Tea 250g', 'BOX');
insert into icadjtypes values (1, 'Damaged'), (2, 'Found in Count'), (3, 'Expired');
insert into ictran values
    (1, 'ADJ', '1', '2025-11-01', 1, 1, 101, 5, 246.90, 1234.50, 2, 'STOCK-ADD', 'B101-1', 1, 1, 0),
    (1, 'ADJ', '2', '2025-11-05', 2, 1, 101, 2, 246.90, 493.80, 1, 'STOCK-LESS', 'B101-1', -1, 1, 0),
    (1, 'ADJ', '3', '2025-11-10', 3, 2, 102, 1, 5.00, 5.00, 2, 'STOCK-ADD', 'B102-1', 1, 1, 0),
    (2, 'ADJ', '1', '2025-11-08', 1, 3, 103, 4, 3.00, 12.00, 2, 'STOCK-ADD', 'B103-1', 1, 1, 0);
insert into icbatchmast values (1, 'ADJ', '1', 1, 'B101-1', 0), (1, 'ADJ', '3', 3, 'B102-1', 0), (2, 'ADJ', '1', 1, 'B103-1', 0);
insert into icbatchtran values (1, 'ADJ', '1', 1, 'B101-1', 0), (1, 'ADJ', '2', 2, 'B101-1', 0), (1, 'ADJ', '3', 3, 'B102-1', 0), (2, 'ADJ', '1', 1, 'B103-1', 0);
