-- 02-exam_q.sql: the question database (con: mysqlConString, openDB1, openMysql1).
-- Subjects' question tables `<cid>t` are not here: the program creates them at run time
-- from Module1.DBdef (Module3.CreateRemoteTable).
-- Stamps are NOW()+0 digit strings (yyyymmddhhmmss) kept as text; ids are compared as text.
-- Load as root: mysql < schema/02-exam_q.sql   (safe to run again)

CREATE DATABASE IF NOT EXISTS `exam_q` DEFAULT CHARACTER SET utf8mb4;
USE `exam_q`;

-- subjects; pcid is max(pcid)+1 chosen by CreateRemoteTable
-- permit: '1' open, '2' hidden, other closed to students
CREATE TABLE IF NOT EXISTS `pclass` (
  `pcid` int NOT NULL,
  `pcname` varchar(100) NOT NULL DEFAULT '',
  `permit` char(1) NOT NULL DEFAULT '1',
  `owner` varchar(20) NOT NULL DEFAULT '',
  `dept` smallint unsigned NOT NULL DEFAULT 1,
  `open_ans` tinyint unsigned NOT NULL DEFAULT 0,
  PRIMARY KEY (`pcid`),
  KEY `dept` (`dept`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- units of a subject; sid is max(sid)+1 within pcid and is `<cid>t`.`score`
-- spermit: '1' open, '2' hidden, other closed to students
CREATE TABLE IF NOT EXISTS `score` (
  `pcid` int NOT NULL,
  `sid` int NOT NULL,
  `descript` varchar(100) NOT NULL DEFAULT '',
  `spermit` char(1) NOT NULL DEFAULT '1',
  `owner` varchar(20) NOT NULL DEFAULT '',
  PRIMARY KEY (`pcid`, `sid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- e-papers; date (NOW()+0) is the paper id, stime/etime are yyyymmddhhmm
-- auth: exam_rule_table.id or 0; allow_ip: ip_range.id or 0
-- del: '0' live, '1' deleted; finished: 'N' open, 'H', 'Y' ended
CREATE TABLE IF NOT EXISTS `exam_info` (
  `date` char(14) NOT NULL,
  `uid` varchar(20) NOT NULL DEFAULT '',
  `info` varchar(255) NOT NULL DEFAULT '',
  `time` smallint unsigned NOT NULL DEFAULT 50,
  `stime` char(12) NOT NULL DEFAULT '',
  `etime` char(12) NOT NULL DEFAULT '',
  `rand_q` tinyint unsigned NOT NULL DEFAULT 0,
  `rand_o` tinyint unsigned NOT NULL DEFAULT 0,
  `all_d` tinyint unsigned NOT NULL DEFAULT 0,
  `amode` tinyint unsigned NOT NULL DEFAULT 0,
  `auth` int unsigned NOT NULL DEFAULT 0,
  `allow_ip` int unsigned NOT NULL DEFAULT 0,
  `del` char(1) NOT NULL DEFAULT '0',
  `finished` char(1) NOT NULL DEFAULT 'N',
  PRIMARY KEY (`date`),
  KEY `uid` (`uid`),
  KEY `auth` (`auth`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- questions of a paper; pid is the real pid + (getPidKey(eid) Mod 10)
CREATE TABLE IF NOT EXISTS `exam_data` (
  `eid` char(14) NOT NULL,
  `cid` int NOT NULL,
  `pid` int unsigned NOT NULL,
  KEY `eid` (`eid`),
  KEY `cid_pid` (`cid`, `pid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- a teacher's student lists (id = exam_info.auth)
CREATE TABLE IF NOT EXISTS `exam_rule_table` (
  `id` int unsigned NOT NULL AUTO_INCREMENT,
  `uid` varchar(20) NOT NULL DEFAULT '',
  `des` varchar(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`),
  KEY `uid` (`uid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- students (student numbers) on a list
CREATE TABLE IF NOT EXISTS `exam_rule_user` (
  `id` int unsigned NOT NULL,
  `sid` varchar(20) NOT NULL,
  KEY `id_sid` (`id`, `sid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- registered people; level: 0-2 staff, 3 and above students
CREATE TABLE IF NOT EXISTS `user_info` (
  `id` varchar(20) NOT NULL,
  `sid` varchar(20) NOT NULL DEFAULT '',
  `name` varchar(50) NOT NULL DEFAULT '',
  `level` tinyint unsigned NOT NULL DEFAULT 3,
  `dept` smallint unsigned NOT NULL DEFAULT 0,
  `email` varchar(100) NOT NULL DEFAULT '',
  `tel` varchar(30) NOT NULL DEFAULT '',
  `regdate` char(14) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`),
  KEY `sid` (`sid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- allowed address prefixes; several rows may share one id (exam_info.allow_ip)
CREATE TABLE IF NOT EXISTS `ip_range` (
  `id` int unsigned NOT NULL,
  `ip` varchar(45) NOT NULL DEFAULT '',
  KEY `id` (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- per user level: exam time (minutes), number of questions, default uses
CREATE TABLE IF NOT EXISTS `level` (
  `level` tinyint unsigned NOT NULL,
  `time` tinyint unsigned NOT NULL DEFAULT 50,
  `quantity` tinyint unsigned NOT NULL DEFAULT 50,
  `permits` smallint NOT NULL DEFAULT 0,
  PRIMARY KEY (`level`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- teachers' courses and their TAs (co_sid) with what the TA may do
CREATE TABLE IF NOT EXISTS `course` (
  `cid` int NOT NULL AUTO_INCREMENT,
  `tid` varchar(20) NOT NULL DEFAULT '',
  `tname` varchar(50) NOT NULL DEFAULT '',
  `cos_name` varchar(100) NOT NULL DEFAULT '',
  `co_sid` varchar(20) NOT NULL DEFAULT '',
  `create` tinyint(1) NOT NULL DEFAULT 0,
  `query` tinyint(1) NOT NULL DEFAULT 0,
  `ManStu` tinyint(1) NOT NULL DEFAULT 0,
  `upload` tinyint(1) NOT NULL DEFAULT 0,
  PRIMARY KEY (`cid`),
  KEY `tid` (`tid`),
  KEY `co_sid` (`co_sid`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- departments (the subject filter radios of the main window, Tag = id)
CREATE TABLE IF NOT EXISTS `depart` (
  `id` smallint unsigned NOT NULL,
  `depart` varchar(50) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- a teacher's department for new subjects (none: CreateRemoteTable uses 1)
CREATE TABLE IF NOT EXISTS `default_depart` (
  `id` varchar(20) NOT NULL,
  `dept` smallint unsigned NOT NULL DEFAULT 1,
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- the newest program version the server publishes (one row, read by HasNewVersion)
CREATE TABLE IF NOT EXISTS `app_version` (
  `id` tinyint unsigned NOT NULL DEFAULT 1,
  `version` varchar(20) NOT NULL DEFAULT '',
  `url` varchar(255) NOT NULL DEFAULT '',
  PRIMARY KEY (`id`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- rows the program needs

-- the example in the comment of Module2.GetLevelQuantity
-- (its 4th column, headed "percent" there, is the column the code reads as `permits`)
-- level 0 (the administrator) takes level 1's limits: a level without a row ends the program at login
INSERT IGNORE INTO `level` (`level`, `time`, `quantity`, `permits`) VALUES
  (0, 50, 20, 25),
  (1, 50, 20, 25),
  (2, 45, 25, 30),
  (3, 45, 25, 35),
  (4, 40, 30, 40),
  (5, 40, 30, 50);

INSERT IGNORE INTO `depart` (`id`, `depart`) VALUES
  (1, '資管科'),
  (2, '護理科'),
  (3, '幼保科'),
  (4, '企管科'),
  (5, '數動科'),
  (6, '外語中心'),
  (7, '通識中心'),
  (8, '視光科');

-- this build's version (Module1.version) and the download page (main_Renamed.SyncAndSelection.vb)
INSERT IGNORE INTO `app_version` (`id`, `version`, `url`) VALUES
  (1, 'T211222', 'http://downloads.example/html/down-oes.html');
