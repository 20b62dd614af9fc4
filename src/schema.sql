-- MySQL schema of the exam server (database computerks1): every table and column that the
-- client's SQL names, the functions and procedure it calls, and the settings rows it reads.
create table t_course (kmdm varchar(10) primary key, kmname varchar(50), state char(1) default '0');
create table t_student (
  xh varchar(20) primary key, studname varchar(50), studpassword varchar(50), classbh varchar(20),
  email varchar(100), tel varchar(30), info char(1) default '0', cname varchar(100) default '',
  ipaddress varchar(50) default '', points int default 0, spoint int default 0, smoney int default 0,
  ifgetpoint char(1) default '0', mailchar varchar(30) default '', returninfo varchar(500) default '');
create table t_syxm (xmbh varchar(20), xmname varchar(100), kmdm varchar(10));
create table t_log (
  id int auto_increment primary key, xh varchar(20), kmdm varchar(10), sdatetime varchar(20),
  computername varchar(100), content varchar(500));
create table t_syscode (ident varchar(50) primary key, svalue varchar(500));
create table t_version (
  ver varchar(20), app char(1) default '0', must char(1) default '0', display varchar(200),
  memo varchar(500), filename varchar(200), data longblob);
create table t_exampaper (paperid int, testtype char(2), testid int, score float);
create table t_explain (paperid int, `explain` text);
create table t_choice (
  id int primary key, content text, display text, result varchar(10), jiucuo text,
  jiucuostate char(1) default '0');
create table t_fill (
  id int primary key, content text, display text, result1 varchar(200), result2 varchar(200),
  jiucuo text, jiucuostate char(1) default '0');
create table t_environment (fingertime int);
create table t_finger (id int primary key, content text, flag char(1) default '1');
create table t_windows (testid int primary key, content text);
create table t_windows_answer (testid int, type char(2), cvalue varchar(500), rate float);
create table t_windows_environment (testid int, type char(2), cvalue varchar(500));
create table t_word (testid int primary key, content text, exp text, vodpath varchar(200), filename varchar(200), filestream longblob);
create table t_word1 (testid int, address varchar(50), ident varchar(50), `explain` varchar(200), cvalue varchar(200), rate float);
create table t_excel (testid int primary key, content text, exp text, vodpath varchar(200), filename varchar(200), filestream longblob);
create table t_excel1 (testid int, address varchar(50), ident varchar(50), `explain` varchar(200), cvalue varchar(200), rate float);
create table t_vba (testid int primary key, content text, display text, filestream longblob);
create table t_vba1 (testid int, address varchar(50), ident varchar(50), `explain` varchar(200), cvalue varchar(200), rate float);
create table t_about (id int auto_increment primary key, ctype varchar(20), cvalue text, bh varchar(20));
create table t_order (
  id int auto_increment primary key, xh varchar(20), outtradeno varchar(100), ordertime varchar(20),
  state char(1) default '0', smoney int, points int, content text);
create table t_point_history (
  id int auto_increment primary key, xh varchar(20), outtradeno varchar(100), points int,
  smoney int, cdate varchar(20));

create function f_getdatetime() returns datetime not deterministic return now();
-- The seed followed by a unique suffix: the time to the microsecond.
create function f_createouttradeno(seed varchar(100)) returns varchar(150) not deterministic
  return concat(seed, date_format(now(6), '%Y%m%d%H%i%s%f'));
create procedure sp_updateemail(in username varchar(20), in email varchar(100))
  update t_student s set s.email = email where s.xh = username;

insert into t_syscode (ident, svalue) values
  ('clientname', '计算机基础考试系统'),
  ('SMTP', 'localhost'),
  ('Email', 'exam@localhost'),
  ('EmailUser', 'exam@localhost'),
  ('EmailPwd', ''),
  ('downloadaddress', 'http://localhost/download/Client.zip'),
  ('pointmoeny', '10'),
  ('pointone', '10'),
  ('ordersite', 'http://localhost/pay/order.aspx'),
  ('ordernotifysite', 'http://localhost/pay/notify.aspx'),
  ('orderquerysite', 'http://localhost/pay/query.aspx'),
  ('displaygetpoint', '1');
insert into t_version (ver, app, must, display, memo, filename, data) values
  ('1.0.0', '0', '0', '当前版本', '', 'Client.zip', '');
