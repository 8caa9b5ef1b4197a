-- Tables of the Chart of Items, with the master rows a new company starts with.
create table icitemctrl (ctrlcode varchar(20), ctrldesc varchar(100), iscancel int);
create table icitemcate (catecode int, catedesc varchar(100), iscancel int);
create table icitembrands (brandcode int, branddesc varchar(100), iscancel int);
create table icitemunits (itemunitcode int, itemunitdesc varchar(20), iscancel int);
create table icitems (
    itemcode int, itemnumber int, itemdesc varchar(100), ctrlcode varchar(20),
    itemexpiry varchar(20), expirable int,
    catecode int, catedesc varchar(100), brandcode int, branddesc varchar(100),
    pkngunit varchar(20), packsize float, purcprice float, saleprice float, staxpct float,
    minstock float, maxstock float, reordlevel float,
    inactive int, inactuser varchar(20), inactdttm varchar(30),
    iscancel int, cancuser varchar(20), cancdttm varchar(20),
    entruser varchar(20), entrdttm varchar(20), updtuser varchar(20), updtdttm varchar(20));
create table ictran (itemcode int, iscancel int);
create table icitemrate (itemcode int, iscancel int);

insert into icitemctrl (ctrlcode, ctrldesc, iscancel) values ('01', 'FINISHED GOODS', 0);
insert into icitemctrl (ctrlcode, ctrldesc, iscancel) values ('02', 'RAW MATERIAL', 0);
insert into icitemcate (catecode, catedesc, iscancel) values (1, 'GENERAL', 0);
insert into icitemcate (catecode, catedesc, iscancel) values (2, 'STATIONERY', 0);
insert into icitembrands (brandcode, branddesc, iscancel) values (1, 'LOCAL', 0);
insert into icitembrands (brandcode, branddesc, iscancel) values (2, 'IMPORTED', 0);
insert into icitemunits (itemunitcode, itemunitdesc, iscancel) values (1, 'PCS', 0);
insert into icitemunits (itemunitcode, itemunitdesc, iscancel) values (2, 'BOX', 0);
insert into icitemunits (itemunitcode, itemunitdesc, iscancel) values (3, 'KG', 0);
