-- The tables the Negative Stock report reads, in their plainest MariaDB form.
create table branch (brancode int, brandesc varchar(60));
create table icloca (locacode int, locadesc varchar(60), iscancel int);
create table icitembrands (brandcode varchar(20), branddesc varchar(60));
create table icitems (itemcode varchar(20), itemdesc varchar(100), brandcode varchar(20));
create table ictran (brancode int, locacode int, itemcode varchar(20), vochdate date,
  qty decimal(18,4), costamnt decimal(18,4), drcrsign int, stcktran int, iscancel int);
