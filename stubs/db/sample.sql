-- Sample data for the fed_rmse stand-in database (loaded by stubs/setup.sh; reloading resets it).
DELETE FROM resolutionManagers;
DELETE FROM dedicatedAccounts;
DELETE FROM nameSwap;
DELETE FROM dailyOutage;

INSERT INTO resolutionManagers (name, lob, srRm, skill1, manager, phoneNumber) VALUES
  ('JANE_DOE', 'FED', 1, 'VXRAIL', 'BOSS_ONE', '5551230001'),
  ('JOHN_SMITH', 'FED', 0, 'VMAX', 'BOSS_ONE', '0'),
  ('ROBERT_JONES', 'FED', 0, 'SCALEIO', 'BOSS_TWO', '0'),
  ('MARY_MAJOR', 'FED', 0, 'VBLOCK', 'BOSS_TWO', '0'),
  ('TEST_DONOTUSE', 'FED', 0, '', 'BOSS_ONE', '0'),
  ('PAT_OTHER', 'COMM', 0, '', 'BOSS_THREE', '0');

-- the calendar names Bob Jones; the scorecard knows him as ROBERT_JONES
INSERT INTO nameSwap (inName, outName) VALUES ('BOB_JONES', 'ROBERT_JONES');

INSERT INTO dailyOutage (name, days) VALUES ('mary_major', 'Monday Tuesday Wednesday Thursday Friday Saturday Sunday');

INSERT INTO dedicatedAccounts (accountName, rmName, lob) VALUES ('ACME', 'JOHN_SMITH', 'FED');
