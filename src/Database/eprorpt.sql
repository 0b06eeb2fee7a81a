-- mivaRix report database (op_path\Database\eprorpt.sdf): last sync time and the report tables copied by Synchronize.
-- Each statement ends with a semicolon and runs on its own on first start. Numeric columns are INTEGER so quoted numbers compare as numbers.
CREATE TABLE last_sync (scan_dated TEXT);
CREATE TABLE reports_domain (id INTEGER, mid TEXT, domain_name TEXT, scan_dated INTEGER);
CREATE TABLE reports_chats (id INTEGER, mid TEXT, did INTEGER, adminid TEXT, depid INTEGER, chat_accept INTEGER, chat_declined INTEGER, chat_missed INTEGER, chat_invite INTEGER, offline_message INTEGER, scan_dated INTEGER);
CREATE TABLE reports_pages (id INTEGER, mid TEXT, sid TEXT, domain_id INTEGER, pageurl TEXT, scan_dated INTEGER, scan_update INTEGER, total_view INTEGER);
CREATE TABLE reports_pages_exit (id INTEGER, mid TEXT, sid TEXT, domain_id INTEGER, pageurl TEXT, scan_dated INTEGER);
CREATE TABLE reports_visitor (id INTEGER, mid TEXT, did INTEGER, sid TEXT, userip TEXT, hostname TEXT, intime INTEGER, userurl TEXT, referer TEXT, useragent TEXT, browser TEXT, plateform TEXT, resolution TEXT, country_code TEXT, country_name TEXT, region_name TEXT, city_name TEXT, postal_code TEXT, latitude TEXT, longitude TEXT, metro_code TEXT, area_code TEXT, continent_code TEXT, ref_host TEXT, ref_keywords TEXT, scan_dated INTEGER);
