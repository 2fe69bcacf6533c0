-- The help desk's database: clients, their accounts and the accounts' transactions.
CREATE DATABASE IF NOT EXISTS helpdesk;
CREATE USER IF NOT EXISTS 'helpdesk'@'localhost' IDENTIFIED BY 'helpdesk';
GRANT ALL PRIVILEGES ON helpdesk.* TO 'helpdesk'@'localhost';
USE helpdesk;
DROP TABLE IF EXISTS Transactions, Accounts, Clients;
CREATE TABLE Clients (
    ClientId INT PRIMARY KEY,
    ClientName VARCHAR(100) NOT NULL,
    EmailAddress VARCHAR(100) NULL
);
CREATE TABLE Accounts (
    AccountId INT PRIMARY KEY,
    ClientId INT NOT NULL REFERENCES Clients (ClientId),
    OrgElementId INT NOT NULL,
    FullAccountNumber VARCHAR(30) NOT NULL,
    AccountType VARCHAR(30) NOT NULL,
    BranchName VARCHAR(60) NOT NULL
);
CREATE TABLE Transactions (
    TrNo INT AUTO_INCREMENT PRIMARY KEY,
    AccountId INT NOT NULL REFERENCES Accounts (AccountId),
    TrDate DATE NOT NULL,
    ValueDate DATE NOT NULL,
    ModeOfTransaction VARCHAR(20) NOT NULL,
    Narration VARCHAR(200) NOT NULL,
    ChequeNo VARCHAR(20) NULL,
    Withdrawal DECIMAL(14, 2) NULL,
    Deposit DECIMAL(14, 2) NULL
);
