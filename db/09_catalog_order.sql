-- Content the web site's order jobs (009 BLOrderManager.SendOrderConfirmationEmail) need: the order
-- confirmation mail template, user control OrderConfirmationEMail of owner 1, owner type BusinessLogic (16).
INSERT INTO `CONTENT`.`CONTENT` (STATUS)
  SELECT 0 FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM `CONTENT`.`CONTENT_KEY` WHERE USERCONTROLID = 'OrderConfirmationEMail');
SET @cid = COALESCE((SELECT ContentID FROM `CONTENT`.`CONTENT_KEY` WHERE USERCONTROLID = 'OrderConfirmationEMail' LIMIT 1), LAST_INSERT_ID());
INSERT INTO `CONTENT`.`CONTENT_KEY` (ContentID, USERCONTROLID, LOCALEID, OWNERID, OWNERTYPEID)
  SELECT @cid, 'OrderConfirmationEMail', 1, '1', 16 FROM DUAL
  WHERE NOT EXISTS (SELECT 1 FROM `CONTENT`.`CONTENT_KEY` WHERE USERCONTROLID = 'OrderConfirmationEMail');
INSERT INTO `CONTENT`.`CONTENT_VERSION` (ContentID, ContentText, VERSION_NAME, CreateDate)
  SELECT @cid, 'Dear {FirstName} {LastName}, thank you for your order of {OrderMonth}/{OrderDay}/{OrderYear} for {Street}, {Zip}. Confirmation number: {ConfirmationNumber}. Installation: {SD1} {ST1}.<table>{Items}</table>Monthly: {MonthlyTotal}',
         'Order confirmation', NOW() FROM DUAL
  WHERE NOT EXISTS (SELECT 1 FROM `CONTENT`.`CONTENT_VERSION` WHERE ContentID = @cid);
INSERT INTO `CONTENT`.`CONTENT_SCHEDULE` (VersionID, StartDate)
  SELECT LAST_INSERT_ID(), '2000-01-01' FROM DUAL
  WHERE NOT EXISTS (SELECT 1 FROM `CONTENT`.`CONTENT_SCHEDULE` s JOIN `CONTENT`.`CONTENT_VERSION` v ON v.VersionID = s.VersionID WHERE v.ContentID = @cid);
