-- mivaRix server database (MariaDB): every table, column and stored procedure the console and
-- its server read or write. Times are UNIX seconds. Department lists are ids joined by '::'.

CREATE TABLE accounts (
  mid INT AUTO_INCREMENT PRIMARY KEY,
  name VARCHAR(100) NOT NULL UNIQUE,
  email VARCHAR(150) NOT NULL DEFAULT '',
  siteurl VARCHAR(255) NOT NULL DEFAULT '',
  created INT NOT NULL DEFAULT 0
);

-- password holds SHA2(password, 256)
CREATE TABLE adminaccounts (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  userid VARCHAR(50) NOT NULL,
  password VARCHAR(64) NOT NULL DEFAULT '',
  name VARCHAR(100) NOT NULL DEFAULT '',
  email VARCHAR(150) NOT NULL DEFAULT '',
  department VARCHAR(255) NOT NULL DEFAULT '',
  opimage VARCHAR(255) NOT NULL DEFAULT '',
  audiochat TINYINT NOT NULL DEFAULT 0,
  videochat TINYINT NOT NULL DEFAULT 0,
  locked TINYINT(1) NOT NULL DEFAULT 0,
  deleted TINYINT(1) NOT NULL DEFAULT 0,
  UNIQUE (mid, userid)
);

CREATE TABLE adminsessions (
  mid INT NOT NULL,
  adminid VARCHAR(50) NOT NULL,
  intime INT NOT NULL DEFAULT 0,
  usertime INT NOT NULL DEFAULT 0,
  available TINYINT NOT NULL DEFAULT 1,
  inchat TINYINT NOT NULL DEFAULT 1,
  `system` VARCHAR(5) NOT NULL DEFAULT 'c',
  os VARCHAR(100) NOT NULL DEFAULT '',
  resolution VARCHAR(50) NOT NULL DEFAULT '',
  version VARCHAR(20) NOT NULL DEFAULT '',
  randomkey VARCHAR(64) NOT NULL DEFAULT '',
  locked TINYINT(1) NOT NULL DEFAULT 0,
  deleted TINYINT(1) NOT NULL DEFAULT 0,
  KEY (mid, adminid)
);

CREATE TABLE departments (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  name VARCHAR(100) NOT NULL,
  greeting VARCHAR(255) NOT NULL DEFAULT ''
);

-- canned responses
CREATE TABLE pushes (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  name VARCHAR(100) NOT NULL,
  value TEXT NOT NULL DEFAULT ''
);

-- operator to operator chat lines
CREATE TABLE imsg (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  `from` VARCHAR(50) NOT NULL,
  `to` VARCHAR(50) NOT NULL,
  datestamp INT NOT NULL DEFAULT 0,
  message TEXT NOT NULL DEFAULT ''
);

-- one row per website visitor (written by the website)
CREATE TABLE usersessions (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  did INT NOT NULL DEFAULT 0,
  sid VARCHAR(64) NOT NULL,
  name VARCHAR(100) NOT NULL DEFAULT '',
  email VARCHAR(150) NOT NULL DEFAULT '',
  userip VARCHAR(64) NOT NULL DEFAULT '',
  hostname VARCHAR(255) NOT NULL DEFAULT '',
  department VARCHAR(100) NOT NULL DEFAULT '',
  departmenid INT NOT NULL DEFAULT 0,
  status VARCHAR(100) NOT NULL DEFAULT 'Browsing',
  question TEXT NOT NULL DEFAULT '',
  custom TEXT NOT NULL DEFAULT '',
  transferred INT NOT NULL DEFAULT 0,
  adminid VARCHAR(50) NOT NULL DEFAULT '',
  toagent VARCHAR(250) NOT NULL DEFAULT '',
  intime INT NOT NULL DEFAULT 0,
  usertime INT NOT NULL DEFAULT 0,
  lasttime INT NOT NULL DEFAULT 0,
  userurl TEXT NOT NULL DEFAULT '',
  referer TEXT NOT NULL DEFAULT '',
  ref_host VARCHAR(255) NOT NULL DEFAULT '',
  ref_keywords VARCHAR(255) NOT NULL DEFAULT '',
  useragent VARCHAR(255) NOT NULL DEFAULT '',
  browser VARCHAR(50) NOT NULL DEFAULT '',
  plateform VARCHAR(50) NOT NULL DEFAULT '',
  resolution VARCHAR(20) NOT NULL DEFAULT '',
  country_code VARCHAR(5) NOT NULL DEFAULT '',
  country_name VARCHAR(100) NOT NULL DEFAULT '',
  region_name VARCHAR(100) NOT NULL DEFAULT '',
  city_name VARCHAR(100) NOT NULL DEFAULT '',
  postal_code VARCHAR(20) NOT NULL DEFAULT '',
  latitude VARCHAR(20) NOT NULL DEFAULT '',
  longitude VARCHAR(20) NOT NULL DEFAULT '',
  metro_code VARCHAR(20) NOT NULL DEFAULT '',
  area_code VARCHAR(20) NOT NULL DEFAULT '',
  continent_code VARCHAR(5) NOT NULL DEFAULT '',
  UNIQUE (mid, sid)
);

-- pages a visitor went through
CREATE TABLE footprints (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL,
  pageurl TEXT NOT NULL DEFAULT '',
  title VARCHAR(255) NOT NULL DEFAULT '',
  dated INT NOT NULL DEFAULT 0,
  KEY (mid, sid)
);

-- invitations to visitors
CREATE TABLE requests (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL,
  userip VARCHAR(64) NOT NULL DEFAULT '',
  adminid VARCHAR(50) NOT NULL DEFAULT '',
  status VARCHAR(50) NOT NULL DEFAULT '',
  depart VARCHAR(100) NOT NULL DEFAULT '',
  message TEXT NOT NULL DEFAULT '',
  timed INT NOT NULL DEFAULT 0,
  style VARCHAR(20) NOT NULL DEFAULT ''
);

CREATE TABLE chatsessions (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL,
  adminid VARCHAR(50) NOT NULL DEFAULT '',
  started INT NOT NULL DEFAULT 0,
  ended INT NOT NULL DEFAULT 0,
  KEY (mid, sid)
);

-- lines of visitor chats; sender is 'visitor' or 'operator'
CREATE TABLE chatmessages (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL,
  sender VARCHAR(10) NOT NULL,
  adminid VARCHAR(50) NOT NULL DEFAULT '',
  name VARCHAR(100) NOT NULL DEFAULT '',
  message TEXT NOT NULL DEFAULT '',
  datestamp INT NOT NULL DEFAULT 0,
  delivered TINYINT NOT NULL DEFAULT 0,
  KEY (mid, sid)
);

CREATE TABLE transferchat (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL,
  opfrom VARCHAR(50) NOT NULL DEFAULT '',
  opto VARCHAR(50) NOT NULL DEFAULT '',
  department VARCHAR(100) NOT NULL DEFAULT '',
  trans MEDIUMTEXT NOT NULL DEFAULT '',
  dated INT NOT NULL DEFAULT 0
);

CREATE TABLE websitepush (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL,
  targeturl VARCHAR(255) NOT NULL DEFAULT '',
  welcomemessage TEXT NOT NULL DEFAULT ''
);

-- messages left by visitors (and by operators through sendnow) for an operator
CREATE TABLE offlinemessage (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  adminid VARCHAR(50) NOT NULL DEFAULT '',
  sid VARCHAR(64) NOT NULL DEFAULT '',
  name VARCHAR(100) NOT NULL DEFAULT '',
  email VARCHAR(150) NOT NULL DEFAULT '',
  subject VARCHAR(255) NOT NULL DEFAULT '',
  message TEXT NOT NULL DEFAULT '',
  dated INT NOT NULL DEFAULT 0,
  onconsole TINYINT NOT NULL DEFAULT 0
);

CREATE TABLE feedback (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  op_id INT NOT NULL DEFAULT 0,
  ratings VARCHAR(20) NOT NULL DEFAULT '',
  feedback TEXT NOT NULL DEFAULT '',
  dated INT NOT NULL DEFAULT 0
);

CREATE TABLE reports_domain (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  domain_name VARCHAR(255) NOT NULL DEFAULT '',
  scan_dated INT NOT NULL DEFAULT 0
);

CREATE TABLE reports_chats (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  did INT NOT NULL DEFAULT 0,
  adminid VARCHAR(50) NOT NULL DEFAULT '',
  depid INT NOT NULL DEFAULT 0,
  chat_accept INT NOT NULL DEFAULT 0,
  chat_declined INT NOT NULL DEFAULT 0,
  chat_missed INT NOT NULL DEFAULT 0,
  chat_invite INT NOT NULL DEFAULT 0,
  offline_message INT NOT NULL DEFAULT 0,
  scan_dated INT NOT NULL DEFAULT 0
);

CREATE TABLE reports_pages (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL DEFAULT '',
  domain_id INT NOT NULL DEFAULT 0,
  pageurl TEXT NOT NULL DEFAULT '',
  scan_dated INT NOT NULL DEFAULT 0,
  scan_update INT NOT NULL DEFAULT 0,
  total_view INT NOT NULL DEFAULT 0
);

CREATE TABLE reports_pages_exit (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  sid VARCHAR(64) NOT NULL DEFAULT '',
  domain_id INT NOT NULL DEFAULT 0,
  pageurl TEXT NOT NULL DEFAULT '',
  scan_dated INT NOT NULL DEFAULT 0
);

CREATE TABLE reports_visitor (
  id INT AUTO_INCREMENT PRIMARY KEY,
  mid INT NOT NULL,
  did INT NOT NULL DEFAULT 0,
  sid VARCHAR(64) NOT NULL DEFAULT '',
  userip VARCHAR(64) NOT NULL DEFAULT '',
  hostname VARCHAR(255) NOT NULL DEFAULT '',
  intime INT NOT NULL DEFAULT 0,
  userurl TEXT NOT NULL DEFAULT '',
  referer TEXT NOT NULL DEFAULT '',
  useragent VARCHAR(255) NOT NULL DEFAULT '',
  browser VARCHAR(50) NOT NULL DEFAULT '',
  plateform VARCHAR(50) NOT NULL DEFAULT '',
  resolution VARCHAR(20) NOT NULL DEFAULT '',
  country_code VARCHAR(5) NOT NULL DEFAULT '',
  country_name VARCHAR(100) NOT NULL DEFAULT '',
  region_name VARCHAR(100) NOT NULL DEFAULT '',
  city_name VARCHAR(100) NOT NULL DEFAULT '',
  postal_code VARCHAR(20) NOT NULL DEFAULT '',
  latitude VARCHAR(20) NOT NULL DEFAULT '',
  longitude VARCHAR(20) NOT NULL DEFAULT '',
  metro_code VARCHAR(20) NOT NULL DEFAULT '',
  area_code VARCHAR(20) NOT NULL DEFAULT '',
  continent_code VARCHAR(5) NOT NULL DEFAULT '',
  ref_host VARCHAR(255) NOT NULL DEFAULT '',
  ref_keywords VARCHAR(255) NOT NULL DEFAULT '',
  scan_dated INT NOT NULL DEFAULT 0
);

-- Operators of an account; available/inchat are NULL for an operator not logged in.
-- status, duration and intime are text: the console overwrites them.
CREATE PROCEDURE SP_ListOperators(IN p_mid VARCHAR(32))
  SELECT a.name AS fullname, a.userid AS login, s.available, s.inchat, a.department, a.email,
         CAST('' AS CHAR(10)) AS status, CAST(s.intime AS CHAR(20)) AS duration,
         CAST(s.intime AS CHAR(20)) AS intime, UNIX_TIMESTAMP() AS `current`, a.id
    FROM adminaccounts a LEFT JOIN adminsessions s ON s.mid = a.mid AND s.adminid = a.userid
   WHERE a.mid = p_mid AND a.deleted = 0
   ORDER BY a.userid;

-- Visitors seen in the last two minutes; usertime, intime, lasttime are text (overwritten).
CREATE PROCEDURE SP_LoadVisitor(IN p_mid VARCHAR(32))
  SELECT sid, name, userip, department, departmenid, email, hostname, status, question, transferred,
         adminid, custom, ref_host, ref_keywords, toagent, plateform, browser, referer, country_code,
         country_name, userurl, useragent, resolution, region_name, city_name, postal_code, latitude,
         longitude, metro_code, area_code, continent_code, did,
         CAST(usertime AS CHAR(20)) AS usertime, CAST(intime AS CHAR(20)) AS intime,
         CAST(lasttime AS CHAR(20)) AS lasttime, UNIX_TIMESTAMP() AS `current`
    FROM usersessions
   WHERE mid = p_mid AND usertime >= UNIX_TIMESTAMP() - 120
   ORDER BY id;

-- Visitors whose status concerns chat requests and transfers.
CREATE PROCEDURE SP_LoadVisitorRequest(IN p_mid VARCHAR(32))
  SELECT sid, name, userip, department, departmenid, email, hostname, status, question, transferred,
         adminid, custom, ref_host, ref_keywords, toagent
    FROM usersessions
   WHERE mid = p_mid AND (status LIKE 'Chat Request%' OR status LIKE 'Chat Transfered%'
         OR status LIKE 'Chat Refused%' OR status LIKE 'Awaiting%' OR status LIKE 'Chatting%');
