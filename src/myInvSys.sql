-- The system database (myInvSys.mdb): the licence agreement and the Russell3000 list.
-- SQLite text; the build turns it into the .mdb file.

CREATE TABLE TheAgreement (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Agreement MEMO
);

-- As FmUsers.vb creates it when it is missing (ID INT IDENTITY(1,1), varchar(n)).
CREATE TABLE Russell3000 (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Symbol VARCHAR(10) COLLATE NOCASE,
    Description VARCHAR(60) COLLATE NOCASE,
    Category VARCHAR(25) COLLATE NOCASE,
    CapSize VARCHAR(20) COLLATE NOCASE,
    Characteristic VARCHAR(30) COLLATE NOCASE,
    [Type] VARCHAR(30) COLLATE NOCASE,
    Beg_Yr_Price VARCHAR(15) COLLATE NOCASE,
    Cur_Price VARCHAR(15) COLLATE NOCASE,
    Sector VARCHAR(60) COLLATE NOCASE,
    Source VARCHAR(60) COLLATE NOCASE
);

INSERT INTO TheAgreement (ID, Agreement) VALUES (1, replace(
'LICENCE AGREEMENT

Please read this agreement before you use the software.

1. You may install and use this software on one computer for your own personal records.
2. You may not sell, rent or redistribute the software, and you may not remove its notices.
3. An unregistered copy may be used for a limited trial period only. After that period the
   software must be registered to keep entering data.
4. The software is provided "as is", without warranty of any kind. The author is not liable for
   any loss or damage arising from its use, including any loss of data or any investment decision
   made with it. Keep your own backup copies of your data.
5. The information the software shows is for record keeping only and is not financial advice.

By choosing to accept, you agree to these terms. If you do not agree, choose to reject and the
software will close.', char(10), char(13, 10)));
