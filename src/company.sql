create table glprojects (projcode varchar(20), projdesc varchar(100));
create table icitems (itemcode varchar(20), itemdesc varchar(100));
create table icitemgroup (itemgroup varchar(20), groupdesc varchar(100));
create table icitemtype (itemtype varchar(20), typedesc varchar(100));
create table icitemctrl (ctrlcode varchar(20), ctrldesc varchar(100));
