-- The system database (myInvSys.mdb): the licence agreement. The Russell3000 table is made
-- and filled from userFiles/Russell3000.csv by the first login (FmUsers.fillTblRussell3000).
-- SQLite text; the build turns it into the .mdb file.

CREATE TABLE TheAgreement (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    Agreement MEMO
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
