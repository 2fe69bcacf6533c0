-- Sample data: client 1 has seven accounts and an e-mail address, client 2 has one account and none.
-- Transaction dates are relative to the day the data is loaded.
INSERT INTO Clients VALUES (1, 'Asha Rao', 'asha.rao@example.com'), (2, 'Vikram Shah', NULL);
INSERT INTO Accounts VALUES
    (1001, 1, 11, '0011-SB-1001', 'Savings', 'Fort'),
    (1002, 1, 11, '0011-CA-1002', 'Current', 'Fort'),
    (1003, 1, 12, '0012-FD-1003', 'Fixed Deposit', 'Andheri'),
    (1004, 1, 12, '0012-RD-1004', 'Recurring Deposit', 'Andheri'),
    (1005, 1, 13, '0013-SB-1005', 'Savings', 'Dadar'),
    (1006, 1, 13, '0013-CA-1006', 'Current', 'Dadar'),
    (1007, 1, 14, '0014-SB-1007', 'Savings', 'Thane'),
    (2001, 2, 11, '0011-SB-2001', 'Savings', 'Fort');
INSERT INTO Transactions (AccountId, TrDate, ValueDate, ModeOfTransaction, Narration, ChequeNo, Withdrawal, Deposit) VALUES
    (1001, CURDATE() - INTERVAL 400 DAY, CURDATE() - INTERVAL 400 DAY, 'Cash', 'Opening deposit', NULL, NULL, 50000.00),
    (1001, CURDATE() - INTERVAL 90 DAY, CURDATE() - INTERVAL 90 DAY, 'Transfer', 'Salary', NULL, NULL, 42000.00),
    (1001, CURDATE() - INTERVAL 75 DAY, CURDATE() - INTERVAL 74 DAY, 'Cheque', 'Rent', '104501', 15000.00, NULL),
    (1001, CURDATE() - INTERVAL 60 DAY, CURDATE() - INTERVAL 60 DAY, 'ATM', 'Cash withdrawal', NULL, 5000.00, NULL),
    (1001, CURDATE() - INTERVAL 45 DAY, CURDATE() - INTERVAL 45 DAY, 'Transfer', 'Electricity bill', NULL, 1850.50, NULL),
    (1001, CURDATE() - INTERVAL 30 DAY, CURDATE() - INTERVAL 30 DAY, 'Transfer', 'Salary', NULL, NULL, 42000.00),
    (1001, CURDATE() - INTERVAL 20 DAY, CURDATE() - INTERVAL 19 DAY, 'Cheque', 'Insurance premium', '104502', 12000.00, NULL),
    (1001, CURDATE() - INTERVAL 10 DAY, CURDATE() - INTERVAL 10 DAY, 'Card', 'Groceries', NULL, 2340.75, NULL),
    (1001, CURDATE() - INTERVAL 5 DAY, CURDATE() - INTERVAL 5 DAY, 'Cash', 'Cash deposit', NULL, NULL, 3000.00),
    (1003, CURDATE() - INTERVAL 100 DAY, CURDATE() - INTERVAL 100 DAY, 'Transfer', 'Fixed deposit', NULL, NULL, 100000.00),
    (2001, CURDATE() - INTERVAL 15 DAY, CURDATE() - INTERVAL 15 DAY, 'Cash', 'Opening deposit', NULL, NULL, 2500.00);
