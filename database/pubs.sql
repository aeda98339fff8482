-- pubs: the authors that 003 reads, adds (Add_Author) and deletes; made-up rows, MariaDB dialect.
DROP DATABASE IF EXISTS pubs;
CREATE DATABASE pubs;
USE pubs;

CREATE TABLE authors (
  au_id    VARCHAR(11) NOT NULL PRIMARY KEY,
  au_lname VARCHAR(40) NOT NULL,
  au_fname VARCHAR(20) NOT NULL,
  phone    CHAR(12)    NOT NULL DEFAULT 'UNKNOWN',
  address  VARCHAR(40) NULL,
  city     VARCHAR(20) NULL,
  state    CHAR(2)     NULL,
  zip      CHAR(5)     NULL,
  contract TINYINT(1)  NOT NULL
);

INSERT INTO authors VALUES
  ('101-11-1001', 'Walker', 'Nora',  '415 555-0101', '12 Elm St.',    'Oakland',    'CA', '94609', 1),
  ('202-22-2002', 'Baxter', 'Ivan',  '503 555-0102', '8 Pine Ave.',   'Portland',   'OR', '97201', 0),
  ('303-33-3003', 'Smith',  'Alma',  '801 555-0103', '40 Lake Rd.',   'Salt Lake',  'UT', '84101', 1),
  ('404-44-4004', 'Adler',  'Ruth',  '617 555-0104', '3 Harbor Way',  'Boston',     'MA', '02110', 1),
  ('505-55-5005', 'Moreno', 'Luis',  '305 555-0105', NULL,            NULL,         NULL, NULL,    0);

DELIMITER //
CREATE PROCEDURE Add_Author(
  IN au_id VARCHAR(11), IN au_fname VARCHAR(20), IN au_lname VARCHAR(40), IN phone CHAR(12),
  IN address VARCHAR(40), IN city VARCHAR(20), IN state CHAR(2), IN zip CHAR(5), IN contract INT)
BEGIN
  INSERT INTO authors (au_id, au_fname, au_lname, phone, address, city, state, zip, contract)
  VALUES (au_id, au_fname, au_lname, phone, address, city, state, zip, contract);
END //
DELIMITER ;
