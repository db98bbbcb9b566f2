-- 03-exam_u.sql: the user database (ucon: umysqlConString, openDB2, openMysql2).
-- Stamps are NOW()+0 digit strings (yyyymmddhhmmss) kept as text, since the code
-- compares them with text such as an 8-digit yyyymmdd; ids are compared as text.
-- Load as root: mysql < schema/03-exam_u.sql   (safe to run again)

CREATE DATABASE IF NOT EXISTS `exam_u` DEFAULT CHARACTER SET utf8mb4;
USE `exam_u`;

-- accounts; passwd2 = PASSWORD(...); permits = uses left x 10 (-10 per run)
CREATE TABLE IF NOT EXISTS `user` (
  `id` varchar(20) NOT NULL,
  `passwd2` char(41) NOT NULL DEFAULT '',
  `email` varchar(100) NOT NULL DEFAULT '',
  `permits` smallint NOT NULL DEFAULT 0,
  `logintimes` int unsigned NOT NULL DEFAULT 0,
  `lastuse` char(14) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- addlog
CREATE TABLE IF NOT EXISTS `logs` (
  `id` varchar(20) NOT NULL DEFAULT '',
  `date` char(14) NOT NULL DEFAULT '',
  `type` varchar(20) NOT NULL DEFAULT '',
  `descript` varchar(255) NOT NULL DEFAULT '',
  KEY `id` (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- students' questions about a question (sid = subject, pid = question, Tid = its owner)
CREATE TABLE IF NOT EXISTS `feedback` (
  `fid` int unsigned NOT NULL AUTO_INCREMENT,
  `id` varchar(20) NOT NULL DEFAULT '',
  `sid` int NOT NULL DEFAULT 0,
  `pid` int unsigned NOT NULL DEFAULT 0,
  `descript` text NOT NULL,
  `date` char(14) NOT NULL DEFAULT '',
  `Tid` varchar(20) NOT NULL DEFAULT '',
  `email` varchar(100) NOT NULL DEFAULT '',
  PRIMARY KEY (`fid`),
  KEY `Tid` (`Tid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- entries into an e-paper; finished: '' until the paper is handed in
CREATE TABLE IF NOT EXISTS `exam_add` (
  `uid` varchar(20) NOT NULL DEFAULT '',
  `eid` char(14) NOT NULL DEFAULT '',
  `date` char(14) NOT NULL DEFAULT '',
  `ip` varchar(45) NOT NULL DEFAULT '',
  `finished` char(1) NOT NULL DEFAULT '',
  KEY `eid_uid` (`eid`, `uid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- e-paper scores (order = score 0-100)
CREATE TABLE IF NOT EXISTS `exam_result` (
  `uid` varchar(20) NOT NULL DEFAULT '',
  `examid` char(14) NOT NULL DEFAULT '',
  `order` tinyint unsigned NOT NULL DEFAULT 0,
  KEY `examid_uid` (`examid`, `uid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- e-paper answers (sid = subject cid, pid = real pid, ans like s2, d13, f<text>)
CREATE TABLE IF NOT EXISTS `exam_data` (
  `eid` char(14) NOT NULL DEFAULT '',
  `uid` varchar(20) NOT NULL DEFAULT '',
  `sid` int NOT NULL DEFAULT 0,
  `pid` int unsigned NOT NULL DEFAULT 0,
  `ans` varchar(256) NOT NULL DEFAULT '',
  KEY `eid_uid` (`eid`, `uid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- one row per question a student answered right (itemIndexCalculate)
CREATE TABLE IF NOT EXISTS `exam_right` (
  `eid` char(14) NOT NULL DEFAULT '',
  `uid` varchar(20) NOT NULL DEFAULT '',
  `sid` int NOT NULL DEFAULT 0,
  `pid` int unsigned NOT NULL DEFAULT 0,
  KEY `eid_sid_pid` (`eid`, `sid`, `pid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- per-unit results of each student of an e-paper (exam_analysis):
-- sid = subject cid, score = unit, total questions of that unit, correct answers
CREATE TABLE IF NOT EXISTS `exam_scan` (
  `examid` char(14) NOT NULL DEFAULT '',
  `uid` varchar(20) NOT NULL DEFAULT '',
  `sid` int NOT NULL DEFAULT 0,
  `score` tinyint unsigned NOT NULL DEFAULT 0,
  `total` smallint unsigned NOT NULL DEFAULT 0,
  `correct` smallint unsigned NOT NULL DEFAULT 0,
  KEY `examid` (`examid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- practice sessions (subject = pcid, score = units "a,b,c", quantity = questions,
-- degree = score 0-100, mode = testmode)
CREATE TABLE IF NOT EXISTS `history` (
  `ser` int unsigned NOT NULL AUTO_INCREMENT,
  `id` varchar(20) NOT NULL DEFAULT '',
  `date` char(14) NOT NULL DEFAULT '',
  `subject` int NOT NULL DEFAULT 0,
  `score` varchar(255) NOT NULL DEFAULT '',
  `quantity` smallint unsigned NOT NULL DEFAULT 0,
  `degree` tinyint unsigned NOT NULL DEFAULT 0,
  `mode` varchar(20) NOT NULL DEFAULT '',
  PRIMARY KEY (`ser`),
  KEY `id_subject` (`id`, `subject`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- per-question counts of all practice (sid = subject, score = unit);
-- date is a day (CURDATE(); compared with DATE_SUB(CURDATE(),...)+0)
CREATE TABLE IF NOT EXISTS `usage` (
  `sid` int NOT NULL DEFAULT 0,
  `pid` int unsigned NOT NULL DEFAULT 0,
  `score` tinyint unsigned NOT NULL DEFAULT 0,
  `access` int unsigned NOT NULL DEFAULT 0,
  `failure` int unsigned NOT NULL DEFAULT 0,
  `date` date NOT NULL DEFAULT (curdate()),
  KEY `sid_pid` (`sid`, `pid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- server copy of each user's local `history` (sync_DB)
CREATE TABLE IF NOT EXISTS `user_history` (
  `date` char(14) NOT NULL DEFAULT '',
  `id` varchar(20) NOT NULL DEFAULT '',
  `sid` int NOT NULL DEFAULT 0,
  `pid` int unsigned NOT NULL DEFAULT 0,
  `access` int unsigned NOT NULL DEFAULT 0,
  `failure` int unsigned NOT NULL DEFAULT 0,
  KEY `id_date` (`id`, `date`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- each user's last sync stamp ('00000000' or yyyymmddhhmmss)
CREATE TABLE IF NOT EXISTS `db_sync` (
  `id` varchar(20) NOT NULL,
  `serial` varchar(14) NOT NULL DEFAULT '00000000',
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- teachers' notices to a student list
CREATE TABLE IF NOT EXISTS `BBS` (
  `bid` int unsigned NOT NULL AUTO_INCREMENT,
  `oid` varchar(20) NOT NULL DEFAULT '',
  `oname` varchar(50) NOT NULL DEFAULT '',
  `list` varchar(255) NOT NULL DEFAULT '',
  `post` varchar(255) NOT NULL DEFAULT '',
  `date` datetime DEFAULT NULL,
  PRIMARY KEY (`bid`),
  KEY `oid` (`oid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- notices waiting for a user (written with uid, bid; read back as sid by checkPost)
CREATE TABLE IF NOT EXISTS `view_post` (
  `sid` int unsigned NOT NULL AUTO_INCREMENT,
  `uid` varchar(20) NOT NULL DEFAULT '',
  `bid` int unsigned NOT NULL DEFAULT 0,
  PRIMARY KEY (`sid`),
  KEY `uid` (`uid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
