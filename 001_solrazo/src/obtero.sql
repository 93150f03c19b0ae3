-- Database obtero (001_solrazo): the login checks uid, pwd and cat here.
create table users (uid varchar(20), pwd varchar(20), cat varchar(20));
insert into users values ('manager1', 'mpass', 'Manager'), ('cashier1', 'cpass', 'Cashier'), ('customer1', 'upass', 'Customer');
