-- northwind: the customers and their orders that 003, 005, 010 and 011 read; made-up rows,
-- MariaDB dialect.
DROP DATABASE IF EXISTS northwind;
CREATE DATABASE northwind;
USE northwind;

CREATE TABLE Customers (
  CustomerID   CHAR(5)     NOT NULL PRIMARY KEY,
  CompanyName  VARCHAR(40) NOT NULL,
  ContactName  VARCHAR(30) NULL,
  Address      VARCHAR(60) NULL,
  City         VARCHAR(15) NULL,
  Country      VARCHAR(15) NULL,
  Phone        VARCHAR(24) NULL
);

INSERT INTO Customers VALUES
  ('ACMEC', 'Acme Corner Store',   'Dana Hill',   '1 Main St.',      'Springfield', 'USA',     '555-0110'),
  ('BLUEB', 'Blue Bay Traders',    'Ken Ito',     '22 Harbour Rd.',  'Seaside',     'UK',      '555-0120'),
  ('CEDAR', 'Cedar & Sons',        'Ana Ruiz',    '5 Forest Lane',   'Greenwood',   'Canada',  NULL),
  ('DUNEM', 'Dune Market',         'Omar Said',   '9 Sand Way',      'Oasis',       'Morocco', '555-0140');

CREATE TABLE Orders (
  OrderID      INT           NOT NULL PRIMARY KEY,
  CustomerID   CHAR(5)       NOT NULL,
  OrderDate    DATETIME      NOT NULL,
  ShippedDate  DATETIME      NULL,
  Freight      DECIMAL(10,2) NOT NULL,
  ShipCity     VARCHAR(15)   NULL
);

INSERT INTO Orders VALUES
  (10001, 'ACMEC', '2024-01-05 00:00:00', '2024-01-09 00:00:00',  12.50, 'Springfield'),
  (10002, 'ACMEC', '2024-02-11 00:00:00', NULL,                   40.00, 'Springfield'),
  (10003, 'BLUEB', '2024-02-14 00:00:00', '2024-02-20 00:00:00',   7.25, 'Seaside'),
  (10004, 'BLUEB', '2024-03-01 00:00:00', '2024-03-03 00:00:00', 101.10, 'Seaside'),
  (10005, 'BLUEB', '2024-03-17 00:00:00', NULL,                    3.99, 'Seaside'),
  (10006, 'CEDAR', '2024-04-02 00:00:00', '2024-04-08 00:00:00',  55.00, 'Greenwood'),
  (10007, 'CEDAR', '2024-04-22 00:00:00', '2024-04-25 00:00:00',  18.75, 'Greenwood'),
  (10008, 'DUNEM', '2024-05-09 00:00:00', NULL,                   66.60, 'Oasis'),
  (10009, 'DUNEM', '2024-05-30 00:00:00', '2024-06-02 00:00:00',   9.90, 'Oasis');
