-- The friendly texts of the member services back end's error codes (ErrorMappingProvider's map, read by MemberServicesProvider through
-- GetErrorMessageList("MEMBERSERVICES", codes, text)); codes not listed are added on demand by 008.
INSERT INTO `ADMIN`.`ERROR_CODE_MAPPING` (DATA_SOURCE_NAME, DATA_SOURCE_ERROR_CODE, DATA_SOURCE_ERROR_MESSAGE, CCOM_RELATED_ERROR_CODE, CCOM_DISPLAY_MESSAGE)
SELECT s.NAME, s.CODE, s.MESSAGE, s.CODE, s.DISPLAY FROM (
  SELECT 'MEMBERSERVICES' AS NAME, 'MS100' AS CODE, 'Required field missing' AS MESSAGE, 'Please fill in all required fields.' AS DISPLAY
  UNION ALL SELECT 'MEMBERSERVICES', 'MS101', 'Login not found', 'Sorry, we could not find that user name.'
  UNION ALL SELECT 'MEMBERSERVICES', 'MS102', 'Password does not match', 'The user name or password you entered is incorrect.'
  UNION ALL SELECT 'MEMBERSERVICES', 'MS103', 'Login already in use', 'That user name is already taken. Please choose another.'
  UNION ALL SELECT 'MEMBERSERVICES', 'MS104', 'E-mail address already in use', 'That e-mail address is already taken. Please choose another.'
  UNION ALL SELECT 'MEMBERSERVICES', 'MS105', 'Account not found', 'Sorry, we could not find that account.'
  UNION ALL SELECT 'MEMBERSERVICES', 'MS106', 'Security answer does not match', 'The answer to your security question is incorrect.'
  UNION ALL SELECT 'MEMBERSERVICES', 'MS107', 'Package limit reached', 'Your service allows no more of these.'
  UNION ALL SELECT 'MEMBERSERVICES', 'MS108', 'Item not found', 'Sorry, we could not find that item on your account.'
) s
WHERE NOT EXISTS (SELECT 1 FROM `ADMIN`.`ERROR_CODE_MAPPING` m WHERE m.DATA_SOURCE_NAME = s.NAME AND m.DATA_SOURCE_ERROR_CODE = s.CODE);
