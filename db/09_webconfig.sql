-- ADMIN tables and procedures of the web config provider (gateway/WebConfigProvider, IWebConfigProvider of DraviVio.CommonEntities.Library),
-- written from its caller: the settings (ID, key, XML data) kept for a request location of the web site.
CREATE DATABASE IF NOT EXISTS `ADMIN` CHARACTER SET utf8mb4;

CREATE TABLE IF NOT EXISTS `ADMIN`.`WebConfigSetting` (
  ID INT AUTO_INCREMENT PRIMARY KEY,
  REQUESTLOCATION VARCHAR(400) NOT NULL,
  `KEY` VARCHAR(200) NOT NULL,
  XMLDATA LONGTEXT NOT NULL
);

DELIMITER $$

DROP PROCEDURE IF EXISTS `ADMIN`.`GET_WEBCONFIG_SETTINGS`$$
CREATE PROCEDURE `ADMIN`.`GET_WEBCONFIG_SETTINGS`(IN RequestLocation VARCHAR(400))
BEGIN
  SELECT s.ID, s.`KEY`, s.XMLDATA FROM `ADMIN`.`WebConfigSetting` s
  WHERE s.REQUESTLOCATION = RequestLocation ORDER BY s.ID;
END$$

DELIMITER ;
