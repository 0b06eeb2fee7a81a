-- Seed for trying the console: account "demo", operators alice/alice123 and bob/bob123.
INSERT INTO accounts (mid, name, email, siteurl, created) VALUES
  (1, 'demo', 'owner@demo.example', 'http://www.demo.example/', UNIX_TIMESTAMP());

INSERT INTO departments (id, mid, name, greeting) VALUES
  (1, 1, 'Sales', 'Welcome to Sales, how can we help?'),
  (2, 1, 'Support', 'Welcome to Support, what went wrong?');

INSERT INTO adminaccounts (mid, userid, password, name, email, department) VALUES
  (1, 'alice', SHA2('alice123', 256), 'Alice Archer', 'alice@demo.example', '1::2'),
  (1, 'bob', SHA2('bob123', 256), 'Bob Baker', 'bob@demo.example', '2');

INSERT INTO pushes (mid, name, value) VALUES
  (1, 'Greeting', 'Hello %n%, how can I help you today?'),
  (1, 'One moment', 'One moment please, %n%, I am checking that for you.'),
  (1, 'Goodbye', 'Thank you for chatting with us, %n%. Have a nice day!');

INSERT INTO reports_domain (id, mid, domain_name, scan_dated) VALUES
  (1, 1, 'www.demo.example', UNIX_TIMESTAMP() - 86400);

INSERT INTO reports_chats (mid, did, adminid, depid, chat_accept, chat_declined, chat_missed, chat_invite, offline_message, scan_dated) VALUES
  (1, 1, 'alice', 1, 5, 1, 2, 3, 1, UNIX_TIMESTAMP() - 2 * 86400),
  (1, 1, 'bob', 2, 3, 0, 1, 1, 2, UNIX_TIMESTAMP() - 86400);

INSERT INTO reports_pages (mid, sid, domain_id, pageurl, scan_dated, scan_update, total_view) VALUES
  (1, 's-101', 1, 'http://www.demo.example/', UNIX_TIMESTAMP() - 2 * 86400, UNIX_TIMESTAMP() - 2 * 86400, 12),
  (1, 's-102', 1, 'http://www.demo.example/pricing.html', UNIX_TIMESTAMP() - 86400, UNIX_TIMESTAMP() - 86400, 7);

INSERT INTO reports_pages_exit (mid, sid, domain_id, pageurl, scan_dated) VALUES
  (1, 's-101', 1, 'http://www.demo.example/contact.html', UNIX_TIMESTAMP() - 2 * 86400),
  (1, 's-102', 1, 'http://www.demo.example/pricing.html', UNIX_TIMESTAMP() - 86400);

INSERT INTO reports_visitor (mid, did, sid, userip, hostname, intime, userurl, referer, useragent, browser, plateform, resolution,
  country_code, country_name, region_name, city_name, postal_code, latitude, longitude, continent_code, ref_host, ref_keywords, scan_dated) VALUES
  (1, 1, 's-101', '192.0.2.10', 'host10.example.net', UNIX_TIMESTAMP() - 2 * 86400, 'http://www.demo.example/', 'http://search.example/?q=chat', 'Mozilla/5.0 Firefox/115.0', 'Firefox', 'Linux', '1920x1080',
   'de', 'Germany', 'Berlin', 'Berlin', '10115', '52.52', '13.40', 'EU', 'search.example', 'chat', UNIX_TIMESTAMP() - 2 * 86400),
  (1, 1, 's-102', '198.51.100.7', 'host7.example.org', UNIX_TIMESTAMP() - 86400, 'http://www.demo.example/pricing.html', '', 'Mozilla/5.0 Chrome/120.0', 'Chrome', 'Windows', '1366x768',
   'us', 'United States', 'New York', 'New York', '10001', '40.71', '-74.00', 'NA', '', '', UNIX_TIMESTAMP() - 86400);
