-- Tables that the Sales Analysis screen reads, for year tag 01 (ictran01, glmast01, glaccts01).
-- Plain SQL that SQL Server and PostgreSQL both take.

create table branches (
    brancode int not null primary key,
    brandesc varchar(60)
);

create table userrights (
    userid varchar(20) not null,
    menucode varchar(20) not null,
    access varchar(20),
    primary key (userid, menucode)
);

create table icitems (
    itemcode varchar(20) not null primary key,
    itemdesc varchar(100),
    brandcode varchar(20),
    branddesc varchar(60),
    catedesc varchar(60)
);

create table glaccts01 (
    brancode int not null,
    acctcode varchar(20) not null,
    acctdesc varchar(100),
    primary key (brancode, acctcode)
);

create table glmast01 (
    brancode int not null,
    vochtype varchar(3) not null,
    vochno int not null,
    vochdate date,
    corrcode varchar(20),
    reference varchar(40),
    spercode varchar(20),
    projcode int,
    primary key (brancode, vochtype, vochno)
);

create table ictran01 (
    brancode int not null,
    vochtype varchar(3) not null,
    vochno int not null,
    tranno int not null,
    vochdate date not null,
    itemcode varchar(20),
    qty numeric(18,3),
    rate numeric(18,3),
    amount numeric(18,2),
    discpct numeric(9,2),
    discamnt numeric(18,2),
    staxpct numeric(9,2),
    staxamnt numeric(18,2),
    netamnt numeric(18,2),
    pctrcode int,
    pctrdesc varchar(60),
    drcrsign int not null,
    iscancel int,
    primary key (brancode, vochtype, vochno, tranno)
);
