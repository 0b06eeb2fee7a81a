-- mivaRix main local database (op_path\Database\mivaRix.sdf): the tables and columns the program reads and writes.
-- Each statement ends with a semicolon and runs on its own on first start. Column order matters where the program reads by position.
CREATE TABLE visitors (sid TEXT, vname TEXT, vip TEXT, vdepartment TEXT, email TEXT, hostname TEXT, vdepartmentid TEXT, status TEXT, transferred TEXT, question TEXT, vshow TEXT, operator TEXT, reference TEXT, custom TEXT, ref_host TEXT, ref_keywords TEXT, toagent TEXT, hidenotification TEXT DEFAULT '', invite TEXT DEFAULT '');
CREATE TABLE opchat (id INTEGER PRIMARY KEY AUTOINCREMENT, operator TEXT, chatopen TEXT, unread TEXT, status TEXT);
CREATE TABLE archive (pid TEXT, mid TEXT, name TEXT, ip TEXT, email TEXT, operator TEXT, department TEXT, host TEXT, date DATETIME, time TEXT, remove TEXT);
CREATE TABLE eventlogs (dates DATETIME, times TEXT, messages TEXT);
CREATE TABLE messages (mid TEXT, id INTEGER, name TEXT, email TEXT, subject TEXT, message TEXT, dated DATETIME, timed TEXT, status TEXT, remove TEXT, operator TEXT, rid INTEGER);
CREATE TABLE operators (id INTEGER PRIMARY KEY AUTOINCREMENT, opfrom TEXT, opto TEXT, message TEXT, dated TEXT, timed TEXT, sendfrom TEXT, opfromfullname TEXT);
CREATE TABLE oplist (fullname TEXT, login TEXT, available TEXT, inchat TEXT, department TEXT, email TEXT);
CREATE TABLE department (id INTEGER, greeting TEXT, name TEXT);
CREATE TABLE reports (id INTEGER);
