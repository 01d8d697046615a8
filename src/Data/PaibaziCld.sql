-- Builds the PaiBazi database from the CSV files in this folder.
-- Run from this folder with the sqlite3 shell:  sqlite3 PaibaziCld.mdb < PaibaziCld.sql
.bail on
DROP TABLE IF EXISTS calendar;
DROP TABLE IF EXISTS PingToZhen;
DROP TABLE IF EXISTS JingWeiShich;
DROP TABLE IF EXISTS Chenggu;
DROP TABLE IF EXISTS textbook;
CREATE TABLE calendar (Nian INTEGER NOT NULL, JieqiMonth INTEGER NOT NULL, JieqiDay INTEGER NOT NULL, Lmonth INTEGER NOT NULL, JieqiNDay INTEGER NOT NULL, JieqiHour INTEGER NOT NULL, JieqiMinute INTEGER NOT NULL, ZhongqiDay INTEGER NOT NULL, ZhongqiHour INTEGER NOT NULL, ZhongqiMinute INTEGER NOT NULL, Ldays INTEGER NOT NULL, LdaysA INTEGER NOT NULL, LeapFlag TEXT NOT NULL CHECK (LeapFlag IN ('True','False')), PRIMARY KEY (Nian, JieqiMonth));
CREATE TABLE PingToZhen (riqi TEXT PRIMARY KEY, shijian TEXT NOT NULL);
CREATE TABLE JingWeiShich (diqu TEXT PRIMARY KEY, jingdu TEXT NOT NULL, shicha TEXT NOT NULL, weidu TEXT NOT NULL);
CREATE TABLE Chenggu (Amount INTEGER PRIMARY KEY, Text TEXT NOT NULL);
CREATE TABLE textbook (Name TEXT PRIMARY KEY COLLATE NOCASE, Content TEXT NOT NULL);
.mode csv
.import --csv --skip 1 calendar.csv calendar
.import --csv --skip 1 PingToZhen.csv PingToZhen
.import --csv --skip 1 JingWeiShich.csv JingWeiShich
.import --csv --skip 1 Chenggu.csv Chenggu
.import --csv --skip 1 textbook.csv textbook
.mode list
