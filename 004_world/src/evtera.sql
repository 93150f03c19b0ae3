-- Database evtera (004_world): the accounts that newaccount, updateaccount and closeaccount keep.
create table newaccount (acname varchar(20), acpwd varchar(20), acno bigint, acdate timestamp, actype varchar(40), obal bigint);
