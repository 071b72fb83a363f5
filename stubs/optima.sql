-- Stand-in for Optima's company database (SQL Server there, PostgreSQL here): schema cdn with the
-- tables and columns that the program and the Optima stand-in use, and sample receipts.
-- stubs/optima-db.sh loads it; the tests load it anew.
set client_min_messages = warning;
drop schema if exists cdn cascade;
create schema cdn;

-- The T-SQL that the program's SQL uses: ISNULL, and + joining strings.
create or replace function public.isnull(text, text) returns text language sql immutable as 'select coalesce($1, $2)';
drop operator if exists public.+ (text, text);
create operator public.+ (leftarg = text, rightarg = text, function = textcat);

create table cdn.magazyny (mag_magid int primary key, mag_symbol varchar(20) not null);
create table cdn.operatorzy (ope_opeid int primary key, ope_kod varchar(20) not null);
create table cdn.tranag (
  trn_trnid serial primary key,
  trn_numerpelny varchar(30) not null,
  trn_rodzaj int not null,
  trn_datadok date not null,
  trn_magzrdid int not null references cdn.magazyny,
  trn_razembrutto numeric(15, 2) not null,
  trn_bufor smallint not null default 0,
  trn_dekid int,
  trn_fiskalna smallint not null default 0,
  trn_fiskalnaerr varchar(1024),
  trn_statusstring varchar(50),
  trn_opemodid int not null references cdn.operatorzy);

insert into cdn.magazyny values (1, 'MAGAZYN'), (2, 'SKLEP2');
insert into cdn.operatorzy values (1, 'ADMIN'), (2, 'KASJER');

-- Last modified by KASJER; the program logs in to Optima as ADMIN.
insert into cdn.tranag (trn_numerpelny, trn_rodzaj, trn_datadok, trn_magzrdid, trn_razembrutto, trn_bufor, trn_fiskalna, trn_fiskalnaerr, trn_opemodid) values
  ('PA/1/2026', 305000, current_date - 3, 1, 123.00, 0, 0, null, 2),            -- pending, earlier
  ('PA/2/2026', 305000, current_date, 2, 45.50, 0, 0, null, 2),                 -- pending, today, second store
  ('PA/3/2026', 305000, current_date - 3, 1, 10.00, 0, 1, null, 2),             -- fiscalised
  ('PA/4/2026', 305004, current_date, 1, 99.99, 0, 1, 'Brak papieru.', 2),      -- fiscalised with an error: pending
  ('PA/5/2026', 305000, current_date, 1, 20.00, 1, 0, null, 2),                 -- still in the buffer
  ('PA/6/2026', 302000, current_date, 2, 30.00, 0, 0, null, 2);                 -- of another TrN_Rodzaj
