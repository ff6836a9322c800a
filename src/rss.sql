-- Schema of rss.mdb, the program's database. Top-level rows have pclassid 0.
-- rss.type is '分组' for a group, '频道' for a channel.
CREATE TABLE rss (id INTEGER PRIMARY KEY AUTOINCREMENT, rssname TEXT, url TEXT, type TEXT, pclassid INTEGER DEFAULT 0, updatetime TEXT);
CREATE TABLE rssitem (id INTEGER PRIMARY KEY AUTOINCREMENT, title TEXT, author TEXT, category TEXT, pubdate TEXT, link TEXT, isreaded INTEGER DEFAULT 0, sitename TEXT, pclassid INTEGER);
CREATE TABLE favorite (id INTEGER PRIMARY KEY AUTOINCREMENT, favoriteName TEXT, url TEXT, pclassid INTEGER DEFAULT 0, type TEXT);
