-- belrefen database: every table the program reads and writes, and its first data.
-- Loaded by scripts/db.sh into a new database (MariaDB / MySQL).
SET NAMES utf8;

CREATE TABLE myconfig (
  id VARCHAR(50) NOT NULL PRIMARY KEY,
  cont1 VARCHAR(255) NULL
) DEFAULT CHARSET=utf8;

CREATE TABLE post_a1 (
  p1_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  p1_name VARCHAR(50) NOT NULL DEFAULT ''
) DEFAULT CHARSET=utf8;

CREATE TABLE post_a2 (
  p2_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  p1_sn INT NOT NULL DEFAULT 0,
  p2_name VARCHAR(50) NOT NULL DEFAULT ''
) DEFAULT CHARSET=utf8;

CREATE TABLE pos_user (
  ur_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ur_id VARCHAR(30) NOT NULL,
  ur_name VARCHAR(50) NOT NULL DEFAULT '',
  ur_pwd VARCHAR(50) NOT NULL DEFAULT '',
  ur_power VARCHAR(255) NOT NULL DEFAULT '',
  ur_quit INT NOT NULL DEFAULT 0,
  UNIQUE KEY (ur_id)
) DEFAULT CHARSET=utf8;

CREATE TABLE cust (
  ct_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ct_no VARCHAR(30) NOT NULL,
  ct_name VARCHAR(50) NOT NULL DEFAULT '',
  UNIQUE KEY (ct_no)
) DEFAULT CHARSET=utf8;

CREATE TABLE goods_cat_main (
  ca_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ca_idx INT NOT NULL DEFAULT 0,
  ca_name VARCHAR(50) NOT NULL,
  UNIQUE KEY (ca_name)
) DEFAULT CHARSET=utf8;

CREATE TABLE goods_cat_2 (
  c2_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  ca_sn INT NOT NULL DEFAULT 0,
  c2_idx INT NOT NULL DEFAULT 0,
  c2_name VARCHAR(50) NOT NULL,
  UNIQUE KEY (ca_sn, c2_name)
) DEFAULT CHARSET=utf8;

CREATE TABLE goods (
  gs_sn INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  gs_id VARCHAR(30) NOT NULL,
  gs_bcode VARCHAR(50) NOT NULL DEFAULT '',
  gs_name VARCHAR(100) NOT NULL DEFAULT '',
  gs_price0 DOUBLE NOT NULL DEFAULT 0,
  gs_cost DOUBLE NOT NULL DEFAULT 0,
  gs_unit VARCHAR(20) NOT NULL DEFAULT '',
  gs_ps VARCHAR(255) NOT NULL DEFAULT '',
  ca_sn INT NOT NULL DEFAULT 0,
  c2_sn INT NOT NULL DEFAULT 0,
  gs_show INT NOT NULL DEFAULT 1,
  UNIQUE KEY (gs_id)
) DEFAULT CHARSET=utf8;

CREATE TABLE pos_key_info (
  ki_class VARCHAR(10) NOT NULL,
  ki_rank INT NOT NULL,
  ki_str VARCHAR(30) NOT NULL DEFAULT '',
  PRIMARY KEY (ki_class, ki_rank)
) DEFAULT CHARSET=utf8;

CREATE TABLE goods_out_main (
  om_no INT NOT NULL PRIMARY KEY,
  om_bill_sn VARCHAR(20) NOT NULL DEFAULT '',
  om_invoice_sn VARCHAR(30) NOT NULL DEFAULT '',
  om_uno VARCHAR(30) NOT NULL DEFAULT '',
  om_Odiscount DOUBLE NOT NULL DEFAULT 0,
  om_Sdiscount DOUBLE NOT NULL DEFAULT 0,
  om_date DATETIME NULL,
  om_money DOUBLE NOT NULL DEFAULT 0,
  om_Smoney DOUBLE NOT NULL DEFAULT 0,
  om_ur_no INT NOT NULL DEFAULT 0,
  ct_sn INT NOT NULL DEFAULT -1,
  pos_print_rank INT NOT NULL DEFAULT 0,
  om_tax DOUBLE NOT NULL DEFAULT 0,
  om_close INT NOT NULL DEFAULT 0,
  om_close_date DATETIME NULL
) DEFAULT CHARSET=utf8;

CREATE TABLE goods_out_detail (
  om_no INT NOT NULL,
  gs_sn INT NOT NULL,
  od_amt DOUBLE NOT NULL DEFAULT 0,
  od_price DOUBLE NOT NULL DEFAULT 0,
  KEY (om_no)
) DEFAULT CHARSET=utf8;

-- the account demo (password demo, stored hashed as _PelratecUtil.HashPwd makes it) holds every power
INSERT INTO pos_user (ur_id, ur_name, ur_pwd, ur_power, ur_quit)
  VALUES ('demo', 'demo', 'xuoBvVCyArKrkAOPd8V53w==:Xib11BMlk7R+qGHdEGpW1A==', 'sys,memb,cust,goods,pos,allreport', 0);

-- the POS keypad: ki_rank is the key's cell number - 1 (cells 5-7 of each row are the digits)
INSERT INTO pos_key_info (ki_class, ki_rank, ki_str) VALUES
  ('MAIN', 1, 'SET_MEMBER'), ('MAIN', 2, 'SET_INVOICE'), ('MAIN', 3, 'SET_OM_NSN'),
  ('MAIN', 7, 'CLEAN'), ('MAIN', 8, 'BACKSPACE'),
  ('MAIN', 9, 'CHECK_PRICE'), ('MAIN', 11, 'DISCOUNT_INPUT'), ('MAIN', 12, 'SHOPING_DISCOUNT'),
  ('MAIN', 16, 'ENTER'),
  ('MAIN', 18, 'RETURN_GOODS'), ('MAIN', 19, 'ADD_SPC_GOOD_Y'), ('MAIN', 20, 'ADD_SPC_GOOD_N'),
  ('MAIN', 21, 'DEL_DOCKET'), ('MAIN', 25, 'CHECK_ACCOUNTS'),
  ('MAIN', 28, 'DAYCHECKOUT'), ('MAIN', 29, 'CHG_OM_RANK'), ('MAIN', 34, 'MONEYCHECKOUT');

-- the special goods; their names are language keys
INSERT INTO goods (gs_sn, gs_id, gs_name, gs_show) VALUES
  (-1, 'SPC_GOOD_Y', 'SPC_GOOD_Y', 0), (-2, 'SPC_GOOD_N', 'SPC_GOOD_N', 0);
