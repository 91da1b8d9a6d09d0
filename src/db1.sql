-- The local database's schema (db1): created beside the program on first use.
create table softSystem (
    metaPath text, metaFOPath text, metaIndexPath text,
    lastBhavCashPrice datetime, lastBhavFO datetime, lastNSEIndexUpdate datetime,
    lastLiveUpdate datetime, lastLiveUpdateTime datetime
);
-- The single row: no folders yet, and every last update at 1/1/2005.
insert into softSystem values ('', '', '', '2005-01-01 00:00:00', '2005-01-01 00:00:00', '2005-01-01 00:00:00',
    '2005-01-01 00:00:00', '2005-01-01 00:00:00');
create table BHTable (BHId integer primary key autoincrement, BHName text);
create table ShareTable (shareId integer primary key autoincrement, ShareName text);
create table shares (shareId integer, shareName text, dividend real, price real, shareInHand integer, BHId integer);
create table transactions (
    transacId integer primary key autoincrement, shareId integer, transacShare text,
    transacDate datetime, price real, transacQty integer, BHId integer
);
create table companyinfo (userid text, username text, address text, phoneno text, email text, metapath text);
