#!/bin/bash
# Plays a website visitor on the mivarix database (stand-in for the website's visitor side).
# Usage: [SID=visitor1] [MID=1] stubs/visitor.sh COMMAND [ARGS]
#   arrive [name] [email]          come to the site (shown in the console for 2 minutes after the last action)
#   browse URL [title]             open a page (a footprint)
#   stay [seconds]                 keep the visit alive (refreshes every 30 s; default: until Ctrl-C)
#   ask QUESTION [department-id]   ask for a chat
#   say TEXT                       say a line in the chat
#   typing                         show "visitor is typing"
#   read                           print the operator's new lines
#   cancel                         withdraw the chat request
#   leave                          close the chat and leave the site
#   offline OPERATOR SUBJECT TEXT  leave an offline message for an operator
set -e
SID=${SID:-visitor1}
MID=${MID:-1}
MYSQL=${MYSQL:-mysql -umivarix -pmivarix mivarix}
q() { local s=${1//\\/\\\\}; s=${s//\'/\\\'}; printf "'%s'" "$s"; }
sql() { $MYSQL -e "SET @mid = $(q "$MID"), @sid = $(q "$SID"); $1"; }
cmd=$1; shift || true
case "$cmd" in
arrive)
  sql "SET @name = $(q "${1:-}"), @email = $(q "${2:-}");
    DELETE FROM usersessions WHERE mid = @mid AND sid = @sid; DELETE FROM chatmessages WHERE mid = @mid AND sid = @sid;
    DELETE FROM footprints WHERE mid = @mid AND sid = @sid;
    INSERT INTO usersessions SET mid = @mid, did = 1, sid = @sid, name = @name, email = @email, userip = '192.0.2.55',
      hostname = 'visitor.example.net', status = 'Browsing', intime = UNIX_TIMESTAMP(), usertime = UNIX_TIMESTAMP(),
      lasttime = UNIX_TIMESTAMP(), userurl = 'http://www.demo.example/', referer = 'http://search.example/?q=live+chat',
      ref_host = 'search.example', ref_keywords = 'live chat', useragent = 'Mozilla/5.0 (X11; Linux x86_64) Firefox/115.0',
      browser = 'Firefox 115', plateform = 'Linux', resolution = '1920x1080', country_code = 'de', country_name = 'Germany',
      region_name = 'Berlin', city_name = 'Berlin', postal_code = '10115', latitude = '52.52', longitude = '13.40', continent_code = 'EU';
    INSERT INTO footprints SET mid = @mid, sid = @sid, pageurl = 'http://www.demo.example/', title = 'Home', dated = UNIX_TIMESTAMP();" ;;
browse)
  sql "SET @url = $(q "$1"), @title = $(q "${2:-}");
    INSERT INTO footprints SET mid = @mid, sid = @sid, pageurl = @url, title = @title, dated = UNIX_TIMESTAMP();
    UPDATE usersessions SET userurl = @url, usertime = UNIX_TIMESTAMP(), lasttime = UNIX_TIMESTAMP() WHERE mid = @mid AND sid = @sid;" ;;
stay)
  end=$(( $(date +%s) + ${1:-999999999} ))
  while [ "$(date +%s)" -lt "$end" ]; do
    sql "UPDATE usersessions SET usertime = UNIX_TIMESTAMP() WHERE mid = @mid AND sid = @sid;"; sleep 30
  done ;;
ask)
  sql "SET @question = $(q "$1"), @did = $(q "${2:-0}");
    UPDATE usersessions SET status = 'Chat Request', question = @question, departmenid = @did,
      department = COALESCE((SELECT name FROM departments WHERE mid = @mid AND id = @did), ''), toagent = '', adminid = '',
      usertime = UNIX_TIMESTAMP() WHERE mid = @mid AND sid = @sid;" ;;
say|typing)
  sql "SET @msg = $(q "${1:-typingvisitor}");
    DELETE FROM chatmessages WHERE mid = @mid AND sid = @sid AND sender = 'visitor' AND message = 'typingvisitor' AND delivered = 1;
    INSERT INTO chatmessages SET mid = @mid, sid = @sid, sender = 'visitor', message = @msg, datestamp = UNIX_TIMESTAMP(),
      name = (SELECT IF(name = '', userip, name) FROM usersessions WHERE mid = @mid AND sid = @sid);
    UPDATE usersessions SET usertime = UNIX_TIMESTAMP() WHERE mid = @mid AND sid = @sid;" ;;
read)
  sql "SELECT FROM_UNIXTIME(datestamp) AS time, name, message FROM chatmessages
      WHERE mid = @mid AND sid = @sid AND sender = 'operator' AND delivered = 0 AND message <> 'typingop' ORDER BY id;
    SELECT 'operator is typing' AS note FROM chatmessages WHERE mid = @mid AND sid = @sid AND sender = 'operator' AND message = 'typingop' LIMIT 1;
    UPDATE chatmessages SET delivered = 1 WHERE mid = @mid AND sid = @sid AND sender = 'operator';
    SELECT status, adminid FROM usersessions WHERE mid = @mid AND sid = @sid;" ;;
cancel)
  sql "UPDATE usersessions SET status = 'Chat Refused', usertime = UNIX_TIMESTAMP() WHERE mid = @mid AND sid = @sid;" ;;
leave)
  sql "UPDATE chatsessions SET ended = UNIX_TIMESTAMP() WHERE mid = @mid AND sid = @sid AND ended = 0;
    UPDATE usersessions SET status = 'Left', usertime = 0 WHERE mid = @mid AND sid = @sid;" ;;
offline)
  sql "SET @op = $(q "$1"), @subject = $(q "$2"), @msg = $(q "$3");
    INSERT INTO offlinemessage SET mid = @mid, adminid = @op, sid = @sid, subject = @subject, message = @msg, dated = UNIX_TIMESTAMP(),
      name = COALESCE((SELECT IF(name = '', userip, name) FROM usersessions WHERE mid = @mid AND sid = @sid), 'Visitor'),
      email = COALESCE((SELECT email FROM usersessions WHERE mid = @mid AND sid = @sid), '');" ;;
*) sed -n '2,15p' "$0"; exit 1 ;;
esac
