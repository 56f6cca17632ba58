-- The program's database schema. On first open, when data/ODINData.mdb does not exist, the
-- database stand-in (stubs/OleDb.vb) creates it from this file. Column order matters: the
-- program inserts without column lists and reads some columns by position. Text compares
-- without regard to case (COLLATE NOCASE); YESNO columns read back as Boolean and DATETIME
-- columns as dates.

CREATE TABLE settings (smsthruinternet YESNO, interneturl TEXT COLLATE NOCASE, mobileformat TEXT COLLATE NOCASE, mobperrequest LONG, threadcount LONG, response TEXT COLLATE NOCASE);
CREATE TABLE gsettings (groupname TEXT COLLATE NOCASE, interneturl TEXT COLLATE NOCASE, mobileformat TEXT COLLATE NOCASE, mobperrequest LONG, threadcount LONG, response TEXT COLLATE NOCASE);
CREATE TABLE smssetting (groupname TEXT COLLATE NOCASE, chktime YESNO, txttime TEXT COLLATE NOCASE, optseperator TEXT COLLATE NOCASE,
  chksymbol YESNO, chkshort YESNO, chklasttrade YESNO, chkchange YESNO, chklttime YESNO, chkopen YESNO, chkhigh YESNO, chklow YESNO, chkpclose YESNO, chkvolume YESNO,
  txtsymbol TEXT COLLATE NOCASE, txtshort TEXT COLLATE NOCASE, txtltrade TEXT COLLATE NOCASE, txtchange TEXT COLLATE NOCASE, txtlttime TEXT COLLATE NOCASE, txtopen TEXT COLLATE NOCASE,
  txthigh TEXT COLLATE NOCASE, txtlow TEXT COLLATE NOCASE, txtpclose TEXT COLLATE NOCASE, txtvolume TEXT COLLATE NOCASE, header TEXT COLLATE NOCASE, footer TEXT COLLATE NOCASE);
CREATE TABLE groupscriptsetting (groupname TEXT COLLATE NOCASE, chktime YESNO, txttime TEXT COLLATE NOCASE, optseperator TEXT COLLATE NOCASE, header TEXT COLLATE NOCASE, messageformat TEXT COLLATE NOCASE, footer TEXT COLLATE NOCASE);
CREATE TABLE grouptextsetting (groupname TEXT COLLATE NOCASE, optseperator TEXT COLLATE NOCASE, smstext TEXT COLLATE NOCASE);
CREATE TABLE notificationsetting (accounttype TEXT COLLATE NOCASE, createmessage TEXT COLLATE NOCASE, welcomemessage TEXT COLLATE NOCASE, expiremessage TEXT COLLATE NOCASE, daysorcredit LONG, numoftime LONG);
CREATE TABLE autoreplysetting (activationdays LONG, activationmessage TEXT COLLATE NOCASE, expiremessage TEXT COLLATE NOCASE);
CREATE TABLE postsetting (groupname TEXT COLLATE NOCASE, posturl TEXT COLLATE NOCASE, postinterval LONG);
CREATE TABLE excelsetting (excelpath TEXT COLLATE NOCASE, sheet TEXT COLLATE NOCASE, startcell TEXT COLLATE NOCASE, endcell TEXT COLLATE NOCASE,
  item1 TEXT COLLATE NOCASE, item2 TEXT COLLATE NOCASE, item3 TEXT COLLATE NOCASE, item4 TEXT COLLATE NOCASE, item5 TEXT COLLATE NOCASE, item6 TEXT COLLATE NOCASE, item7 TEXT COLLATE NOCASE, item8 TEXT COLLATE NOCASE);
CREATE TABLE datesetting (itemname TEXT COLLATE NOCASE, currentmonth TEXT COLLATE NOCASE, nearmonth TEXT COLLATE NOCASE, farmonth TEXT COLLATE NOCASE, farmonth1 TEXT COLLATE NOCASE, farmonth2 TEXT COLLATE NOCASE, farmonth3 TEXT COLLATE NOCASE);
CREATE TABLE odinstopalert (mobileno TEXT COLLATE NOCASE);
CREATE TABLE template (templatename TEXT COLLATE NOCASE, templatetext TEXT COLLATE NOCASE);
CREATE TABLE smscount (entrydate DATETIME, counter LONG);
CREATE TABLE reminderentry (clientphone TEXT COLLATE NOCASE, todaydate DATETIME, send TEXT COLLATE NOCASE, messagetype TEXT COLLATE NOCASE);

CREATE TABLE clientmaster (clientname TEXT COLLATE NOCASE, city TEXT COLLATE NOCASE, mobileno TEXT COLLATE NOCASE, accountid TEXT COLLATE NOCASE, clienttype TEXT COLLATE NOCASE, startdate DATETIME, enddate DATETIME, smscredit LONG, active YESNO);
CREATE TABLE clientmasterautoreply (clientname TEXT COLLATE NOCASE, city TEXT COLLATE NOCASE, mobileno TEXT COLLATE NOCASE, accountid TEXT COLLATE NOCASE, clienttype TEXT COLLATE NOCASE, startdate DATETIME, enddate DATETIME, smscredit LONG, active YESNO);
CREATE TABLE fixedgroup (groupname TEXT COLLATE NOCASE, timeinterval LONG, starttime TEXT COLLATE NOCASE, endtime TEXT COLLATE NOCASE, active YESNO, samescripts YESNO);
CREATE TABLE variablegroup (groupname TEXT COLLATE NOCASE, timedifference TEXT COLLATE NOCASE, active YESNO, samescripts YESNO, lasttime DATETIME);
CREATE TABLE groupclient (clientname TEXT COLLATE NOCASE, mobileno TEXT COLLATE NOCASE, groupname TEXT COLLATE NOCASE, active YESNO);
CREATE TABLE missedcallgroupclient (clientname TEXT COLLATE NOCASE, mobileno TEXT COLLATE NOCASE, groupname TEXT COLLATE NOCASE, active YESNO);
CREATE TABLE clientscript (clientname TEXT COLLATE NOCASE, mobileno TEXT COLLATE NOCASE, scriptname TEXT COLLATE NOCASE, active YESNO);
CREATE TABLE groupscript (groupname TEXT COLLATE NOCASE, scriptname TEXT COLLATE NOCASE, active YESNO);

CREATE TABLE scriptmaster (scriptname TEXT COLLATE NOCASE, shortname TEXT COLLATE NOCASE, scripttype TEXT COLLATE NOCASE, active YESNO);
CREATE TABLE itemmaster (scriptname TEXT COLLATE NOCASE, weburl TEXT COLLATE NOCASE, lineno LONG, startpos LONG, wordlength LONG, active YESNO);
CREATE TABLE formulamaster (scriptname TEXT COLLATE NOCASE, formula TEXT COLLATE NOCASE, valueformat TEXT COLLATE NOCASE, active YESNO);
CREATE TABLE excelitems (scriptname TEXT COLLATE NOCASE, shortname TEXT COLLATE NOCASE, excelname TEXT COLLATE NOCASE, active YESNO);
CREATE TABLE scriptinfo (scriptname TEXT COLLATE NOCASE, shortname TEXT COLLATE NOCASE, lasttrade DOUBLE, change DOUBLE, lasttradetime TEXT COLLATE NOCASE,
  openprice DOUBLE, dayhigh DOUBLE, daylow DOUBLE, prevclose DOUBLE, volume DOUBLE);
CREATE TABLE alertmaster (alertname TEXT COLLATE NOCASE, scriptname TEXT COLLATE NOCASE, checktype TEXT COLLATE NOCASE, condition TEXT COLLATE NOCASE, itemvalue DOUBLE,
  sendto TEXT COLLATE NOCASE, sendtext TEXT COLLATE NOCASE, smsformat TEXT COLLATE NOCASE, alertstatus TEXT COLLATE NOCASE);

-- Rows the program reads before anything writes them.
INSERT INTO settings VALUES (0, '', 'National', 1, 1, '');
INSERT INTO smssetting VALUES ('Default', 0, 'Time:', 'Space', 1, 0, 1, 1, 0, 0, 0, 0, 0, 0,
  '', '', 'LTP:', 'Chg:', 'LTT:', 'Open:', 'High:', 'Low:', 'PClose:', 'Vol:', '', '');
INSERT INTO notificationsetting VALUES ('AccordingToDate', '', '', '', 0, 1);
INSERT INTO notificationsetting VALUES ('AccordingToCredit', '', '', '', 0, 1);
