-- Tables and columns that the Stock Adjustments screen and its entry dialogs read and write.
create table adbranches (
    brancode integer primary key,
    brandesc varchar(100)
);
create table icloca (
    locacode integer primary key,
    brancode integer,
    locadesc varchar(100),
    iscancel integer
);
create table icitems (
    itemcode integer primary key,
    itemdesc varchar(200),
    pkngunit varchar(20)
);
create table icadjtypes (
    adjtypecode integer primary key,
    adjtypedesc varchar(100)
);
create table ictran (
    brancode integer,
    vochtype varchar(10),
    vochno varchar(20),
    vochdate date,
    tranno integer,
    locacode integer,
    itemcode integer,
    qty numeric(18,3),
    rate numeric(18,2),
    amount numeric(18,2),
    adjtypecode integer,
    trantype varchar(20),
    batchid varchar(50),
    drcrsign integer,
    stcktran integer,
    iscancel integer
);
create table icbatchmast (
    brancode integer,
    vochtype varchar(10),
    vochno varchar(20),
    tranno integer,
    batchid varchar(50),
    iscancel integer
);
create table icbatchtran (
    brancode integer,
    vochtype varchar(10),
    vochno varchar(20),
    tranno integer,
    batchid varchar(50),
    iscancel integer
);
