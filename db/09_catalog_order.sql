-- Content the web site's order jobs (DraviVio.WebSite.Library BLOrderManager and BLAffiliateOrderManager,
-- SendOrderConfirmationEmail) need: the order confirmation mail templates of owner 1, user control
-- OrderConfirmationEMail of owner type BusinessLogic (16) and affiliate:orderconfirmationemail of
-- owner type Affiliate (7).
DROP PROCEDURE IF EXISTS `CONTENT`.`SEED_MAIL_TEMPLATE`;
DELIMITER $$
CREATE PROCEDURE `CONTENT`.`SEED_MAIL_TEMPLATE`(IN control VARCHAR(200), IN ownerType INT)
BEGIN
  IF NOT EXISTS (SELECT 1 FROM `CONTENT`.`CONTENT_KEY` WHERE USERCONTROLID = control) THEN
    INSERT INTO `CONTENT`.`CONTENT` (STATUS) VALUES (0);
    SET @cid = LAST_INSERT_ID();
    INSERT INTO `CONTENT`.`CONTENT_KEY` (ContentID, USERCONTROLID, LOCALEID, OWNERID, OWNERTYPEID)
      VALUES (@cid, control, 1, '1', ownerType);
    INSERT INTO `CONTENT`.`CONTENT_VERSION` (ContentID, ContentText, VERSION_NAME, CreateDate)
      VALUES (@cid, 'Dear {FirstName} {LastName}, thank you for your order of {OrderMonth}/{OrderDay}/{OrderYear} for {Street}, {Zip}. Confirmation number: {ConfirmationNumber}. Installation: {SD1} {ST1}.<table>{Items}</table>Monthly: {MonthlyTotal}',
              'Order confirmation', NOW());
    INSERT INTO `CONTENT`.`CONTENT_SCHEDULE` (VersionID, StartDate) VALUES (LAST_INSERT_ID(), '2000-01-01');
  END IF;
END$$
DELIMITER ;
CALL `CONTENT`.`SEED_MAIL_TEMPLATE`('OrderConfirmationEMail', 16);
CALL `CONTENT`.`SEED_MAIL_TEMPLATE`('affiliate:orderconfirmationemail', 7);
DROP PROCEDURE `CONTENT`.`SEED_MAIL_TEMPLATE`;
