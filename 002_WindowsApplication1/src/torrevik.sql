-- Database torrevik (002_WindowsApplication1): courses, and cins, which inserts one and gives back its number.
create table course (cid serial primary key, title varchar(50), duration varchar(20), fee integer);
create procedure cins(ct varchar, cd varchar, cf integer, inout cid integer)
language plpgsql as $$
begin
  insert into course (title, duration, fee) values (ct, cd, cf) returning course.cid into cid;
end $$;
