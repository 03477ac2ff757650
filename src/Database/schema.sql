-- The program's database (automation.db in the data folder), in its plainest form.
CREATE TABLE accounts (username TEXT, password TEXT, ProxyEnabled TEXT DEFAULT '0', Proxy TEXT DEFAULT '', ProxyPort TEXT DEFAULT '', ProxyUsername TEXT DEFAULT '', ProxyPassword TEXT DEFAULT '');
CREATE TABLE blacklist (account TEXT, username TEXT);
CREATE INDEX blacklist_username ON blacklist (username);
CREATE TABLE combo_items (item TEXT);
CREATE TABLE list_rows (item TEXT);
CREATE TABLE blog_queue (body TEXT, source TEXT, tags TEXT, state TEXT, type TEXT);
CREATE TABLE reblog_queue (reblog TEXT);
CREATE TABLE reblog_history (reblog TEXT);
CREATE TABLE followers (username TEXT, blog TEXT, unfollowed INTEGER DEFAULT 0);
CREATE TABLE follows (username TEXT, followed_on TEXT DEFAULT (datetime('now')), is_following TEXT, Follow TEXT);
CREATE TABLE messages (username TEXT);
CREATE TABLE likes (username TEXT);
CREATE TABLE reblogs (username TEXT);
CREATE TABLE comments (username TEXT, post_url TEXT);
CREATE TABLE stats (posts_count INTEGER, following_count INTEGER, likes_count INTEGER, followers_count INTEGER, stats_date TEXT, username TEXT);
CREATE TABLE session (blog TEXT);
INSERT INTO session (blog) VALUES ('');
PRAGMA user_version = 5;
