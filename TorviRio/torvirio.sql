-- torvirio.mdb: the program's database (a SQLite file read through the Jet OLE DB stand-in).
-- Booleans are stored as Jet stores them: -1 for True, 0 for False. Dates as yyyy-MM-dd HH:mm:ss.
CREATE TABLE users (uid VARCHAR(20) PRIMARY KEY, uname VARCHAR(50) NOT NULL DEFAULT '', pwd VARCHAR(50) NOT NULL DEFAULT '', rights VARCHAR(10) NOT NULL DEFAULT '000');
CREATE TABLE sys_parameter (card_id INTEGER NOT NULL, com_id INTEGER NOT NULL, sector INTEGER NOT NULL, pwd VARCHAR(20) NOT NULL DEFAULT '', leave_time DATETIME NOT NULL, clock_count VARCHAR(10) NOT NULL DEFAULT '4', leave_clean BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE sys_door_card_sort (card_id INTEGER PRIMARY KEY, card_name VARCHAR(50) NOT NULL, card_ordinary VARCHAR(50) NOT NULL DEFAULT '', card_data VARCHAR(50) NOT NULL DEFAULT '');
CREATE TABLE room_building (b_no SMALLINT PRIMARY KEY, b_desc VARCHAR(50) NOT NULL DEFAULT '');
CREATE TABLE room_floor (fl_no SMALLINT PRIMARY KEY, fl_desc VARCHAR(50) NOT NULL DEFAULT '');
CREATE TABLE room_sort (rs_no VARCHAR(10) PRIMARY KEY, rs_desc VARCHAR(50) NOT NULL DEFAULT '', rs_price INTEGER NOT NULL DEFAULT 0, child_count SMALLINT NOT NULL DEFAULT 0);
CREATE TABLE room_state (rss_no VARCHAR(10) PRIMARY KEY, rss_desc VARCHAR(50) NOT NULL DEFAULT '', is_clean BOOLEAN NOT NULL DEFAULT 0, is_empty BOOLEAN NOT NULL DEFAULT 0, is_repair BOOLEAN NOT NULL DEFAULT 0, is_hire BOOLEAN NOT NULL DEFAULT 0, bg_color VARCHAR(20) NOT NULL DEFAULT '255,255,255', fore_color VARCHAR(20) NOT NULL DEFAULT '0,0,0');
CREATE TABLE rooms (r_no VARCHAR(10) PRIMARY KEY, rs_no VARCHAR(10) NOT NULL, b_no SMALLINT NOT NULL, fl_no SMALLINT NOT NULL, is_empty BOOLEAN NOT NULL DEFAULT -1, is_clean BOOLEAN NOT NULL DEFAULT -1, is_repair BOOLEAN NOT NULL DEFAULT 0, is_hire BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE card_record (idd VARCHAR(20) NOT NULL, ddate DATETIME NOT NULL, cardno VARCHAR(30) NOT NULL DEFAULT '', createuser VARCHAR(50) NOT NULL DEFAULT '', cardtype VARCHAR(20) NOT NULL DEFAULT '', r_no VARCHAR(50) NOT NULL DEFAULT '', cname VARCHAR(50) NOT NULL DEFAULT '', cardcontent VARCHAR(255) NOT NULL DEFAULT '', b_no SMALLINT NOT NULL DEFAULT 0, fl_no SMALLINT NOT NULL DEFAULT 0, child_no SMALLINT NOT NULL DEFAULT 0, is_lost BOOLEAN NOT NULL DEFAULT 0);
CREATE TABLE bill_psal_head (ono VARCHAR(20) PRIMARY KEY, r_no VARCHAR(10) NOT NULL, is_clock BOOLEAN NOT NULL DEFAULT 0, begin_time DATETIME NOT NULL, end_time DATETIME NOT NULL, t_count INTEGER NOT NULL DEFAULT 1, teams VARCHAR(50) NOT NULL DEFAULT '', clients VARCHAR(50) NOT NULL DEFAULT '', cc_number VARCHAR(50) NOT NULL DEFAULT '', sex BOOLEAN NOT NULL DEFAULT -1, foregift DOUBLE NOT NULL DEFAULT 0, sal_price DOUBLE NOT NULL DEFAULT 0, remark VARCHAR(255) NOT NULL DEFAULT '', is_end BOOLEAN NOT NULL DEFAULT 0);

-- A room with its sort, building, floor and room state: the state whose four flags equal the room's;
-- a hired room takes the hired state and a room under repair the repair state whatever its other
-- flags (as its tile shows: hire over repair over clean), so every flag set frmRooms can save has one.
CREATE VIEW vi_rooms AS
SELECT r.r_no, r.rs_no, s.rs_desc, s.rs_price, s.child_count, r.b_no, b.b_desc, r.fl_no, f.fl_desc,
       r.is_empty, r.is_clean, r.is_repair, r.is_hire, t.rss_no, t.rss_desc, t.bg_color, t.fore_color
FROM rooms r
INNER JOIN room_sort s ON s.rs_no = r.rs_no
INNER JOIN room_building b ON b.b_no = r.b_no
INNER JOIN room_floor f ON f.fl_no = r.fl_no
INNER JOIN room_state t ON t.is_hire = r.is_hire AND (r.is_hire OR t.is_repair = r.is_repair)
  AND (r.is_hire OR r.is_repair OR (t.is_empty = r.is_empty AND t.is_clean = r.is_clean));

INSERT INTO users VALUES ('admin', '管理员', 'admin', '111');
INSERT INTO sys_parameter VALUES (6, 1, 3, 'FFFFFFFFFFFF', '1900-01-01 12:00:00', '4', 0);
INSERT INTO sys_door_card_sort (card_id, card_name) VALUES (2, 'T5557'), (4, 'MIF1'), (6, 'MIF103'), (7, 'T555703');
-- Every flag set that check-in, check-out and a change of state give a room.
INSERT INTO room_state VALUES ('01', '空净房', -1, -1, 0, 0, '0,128,0', '255,255,255');
INSERT INTO room_state VALUES ('02', '空脏房', 0, -1, 0, 0, '255,255,0', '0,0,0');
INSERT INTO room_state VALUES ('03', '住净房', -1, 0, 0, 0, '255,0,0', '255,255,255');
INSERT INTO room_state VALUES ('04', '住脏房', 0, 0, 0, 0, '128,0,64', '255,255,255');
INSERT INTO room_state VALUES ('05', '维修房', 0, -1, -1, 0, '128,128,128', '0,0,0');
INSERT INTO room_state VALUES ('06', '租用房', -1, 0, 0, -1, '0,0,255', '255,255,255');
