-- Stand-in schema: the general-ledger tables of the accounting system's database that the program reads when
-- uplinked, with only the columns it reads; no rows. Make a database with: sqlite3 <folder>/<name>.db < ledger.sql
-- Dates are written 'YYYY-MM-DD HH:MM:SS'.

-- Subjects (FRMADDzh lists the cash 1001... and bank 1002... subjects)
CREATE TABLE code (
    i_id int NOT NULL,
    ccode nvarchar(15) NOT NULL,
    ccode_name nvarchar(40)
);

-- Voucher lines (FRMZzDZ downloads them by period and subject; Frmxjpddz sums them by date)
CREATE TABLE GL_accvouch (
    i_id int NOT NULL PRIMARY KEY, -- line id, rising
    iperiod int NOT NULL,          -- period (month)
    csign nvarchar(8),             -- voucher type
    ino_id int,                    -- voucher number
    inid int,                      -- line of the voucher
    dbill_date datetime NOT NULL,  -- voucher date
    cdigest nvarchar(120),         -- summary
    ccode nvarchar(15) NOT NULL,   -- subject
    md money,                      -- debit
    mc money,                      -- credit
    cbill nvarchar(20),            -- maker
    ccheck nvarchar(20),           -- checker
    csettle nvarchar(23),          -- settlement type
    cn_id nvarchar(30),            -- settlement number
    dt_date datetime               -- settlement date
);

-- Balances of a subject per period (mb opening, me closing)
CREATE TABLE GL_accsum (
    ccode nvarchar(15) NOT NULL,
    iperiod int NOT NULL,
    mb money,
    me money
);
