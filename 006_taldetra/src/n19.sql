-- Database n19 (006_taldetra): accounts, and every deposit or withdrawal tried on them.
create table account (ano int, fname varchar(30), lname varchar(30), address varchar(100), balance int, dp timestamp);
create table trans (ano int, type varchar(20), tdate timestamp, amount int, status varchar(20));
