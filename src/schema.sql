-- Free's local store (Free.mdb, a SQLite file). Made by DbFun at first start: one statement per semicolon.
-- WAL lets the collection threads write while the window reads.
PRAGMA journal_mode=WAL;

-- Collected articles. dt: publish time as found, adddt: time added, 'yyyy-MM-dd HH:mm:ss'.
CREATE TABLE content (id integer primary key autoincrement, title text, content text, cls text, fromwhere text, author text, dt text,
  adddt text DEFAULT (datetime('now','localtime')));

-- Keywords for 智能采集.
CREATE TABLE ctkws (id integer primary key autoincrement, kw text, source text, maxnum integer, dts text, class text);

-- Collection rules (ListView4_DoubleClick reads them by ordinal: keep this order).
CREATE TABLE spiderule (id integer primary key autoincrement, title text, charset1 text, charset2 text, timespan integer,
  saveclass text, urllist text, cturlbeginhtm text, cturlendhtm text, ctbeginhtm text, ctendhtm text,
  titlebeginhtm text, titleendhtm text, titlemustin text, titlenotin text,
  contentbeginhtm text, contentendhtm text, contentmustin text, contentnotin text,
  timebeginhtm text, timeendhtm text, timemustin integer,
  frombeginhtm text, fromendhtm text, frommustin text, fromnotin text,
  authorbeginhtm text, authorendhtm text, authormustin text, authornotin text);

-- 伪原创 schemes: rpcontent/rptitle replace the badkws words in the content/title (1 = yes), usemykws links my keywords
-- of the classes in mykwsclass, which holds the class names joined by '|'.
CREATE TABLE wyc (id integer primary key autoincrement, title text, rpcontent integer DEFAULT 1, rptitle integer DEFAULT 0,
  usemykws integer DEFAULT 0, mykwsclass text DEFAULT '');

-- My keywords: kws = keyword, url = its link address.
CREATE TABLE mykws (id integer primary key autoincrement, kws text, url text, class text);

-- Replacement words: kws is replaced by rpkws.
CREATE TABLE badkws (id integer primary key autoincrement, kws text, rpkws text);
