-- 01-accounts.sql: the two databases and the two accounts the program uses
-- (Module1: userid/userpwd for con = exam_q, admuserid/admuserpwd for ucon = exam_u).
-- Load as root: mysql < schema/01-accounts.sql   (safe to run again)

CREATE DATABASE IF NOT EXISTS `exam_q` DEFAULT CHARACTER SET utf8mb4;
CREATE DATABASE IF NOT EXISTS `exam_u` DEFAULT CHARACTER SET utf8mb4;

CREATE USER IF NOT EXISTS 'demouser'@'%' IDENTIFIED BY '<USER_PASSWORD>';
CREATE USER IF NOT EXISTS 'demouser'@'localhost' IDENTIFIED BY '<USER_PASSWORD>';
GRANT ALL PRIVILEGES ON `exam_q`.* TO 'demouser'@'%';
GRANT ALL PRIVILEGES ON `exam_q`.* TO 'demouser'@'localhost';

CREATE USER IF NOT EXISTS 'adminuser'@'%' IDENTIFIED BY '<ADMIN_PASSWORD>';
CREATE USER IF NOT EXISTS 'adminuser'@'localhost' IDENTIFIED BY '<ADMIN_PASSWORD>';
GRANT ALL PRIVILEGES ON `exam_u`.* TO 'adminuser'@'%';
GRANT ALL PRIVILEGES ON `exam_u`.* TO 'adminuser'@'localhost';

FLUSH PRIVILEGES;
