-- Database vallavex (008_vallavex): the login's users, one of each category, and the accounts.
create table users (uid varchar(20), pass varchar(20), cat varchar(20));
insert into users values ('manager1', 'mpass', 'manager'), ('cashier1', 'cpass', 'cashier'), ('customer1', 'upass', 'customer');
create table newaccount (acno bigint, aname varchar(30), uname varchar(30), pwd varchar(20), cpwd varchar(20), atype varchar(20), aod timestamp, obal bigint);
