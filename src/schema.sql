-- The tables of the vendor payment screen, for MariaDB. Running it again starts them empty.
drop table if exists adposting, adbranch, glaccts, glmast, gltran, gltranlink;

-- postdate (yyyyMMdd) is the last day of a posted period: no voucher may be dated on or before it.
create table adposting (
  postdate char(8) not null
);

create table adbranch (
  brancode int not null primary key,
  branname varchar(50)
);

create table glaccts (
  brancode int not null,
  acctcode varchar(15) not null,
  acctdesc varchar(100),
  primary key (brancode, acctcode)
);

-- A voucher's header; corrcode is the cash/bank account a payment is made from.
create table glmast (
  brancode int not null,
  vochtype varchar(10) not null,
  vochno varchar(20) not null,
  vochdate date,
  vendcode varchar(15),
  corrcode varchar(15),
  cheqno varchar(25),
  cheqdate date,
  cheqdrwn varchar(25),
  cheqamnt decimal(15,2),
  whtaxpct decimal(7,2),
  advamnt decimal(15,2),
  iscancel int default 0,
  cancuser varchar(30),
  cancdate datetime,
  primary key (brancode, vochtype, vochno)
);

-- A voucher's ledger lines: drcrsign 1 debits acctcode by amount, -1 credits it; refno names the
-- invoice a line belongs to, and the inv... columns hold an invoice payment's figures.
create table gltran (
  brancode int not null,
  vochtype varchar(10) not null,
  vochno varchar(20) not null,
  vochdate date,
  tranno int not null,
  trantype varchar(20),
  acctcode varchar(15),
  refno varchar(50),
  refdate date,
  remarks varchar(200),
  invno varchar(50),
  invamnt decimal(15,2),
  discamnt decimal(15,2),
  valueafterdisc decimal(15,2),
  whtaxpct decimal(7,2),
  whtaxamnt decimal(15,2),
  valueafterwhtax decimal(15,2),
  paidamnt decimal(15,2),
  invbal decimal(15,2),
  drcrtype char(2),
  drcrsign int,
  amount decimal(15,2),
  dramount decimal(15,2),
  cramount decimal(15,2),
  iscancel int default 0,
  primary key (brancode, vochtype, vochno, tranno)
);

-- Adjustments a voucher makes to invoice refno, debiting or crediting an account.
create table gltranlink (
  brancode int not null,
  vochtype varchar(10) not null,
  vochno varchar(20) not null,
  refno varchar(50),
  dracctcode varchar(15),
  dramount decimal(15,2),
  cracctcode varchar(15),
  cramount decimal(15,2),
  iscancel int default 0
);
