-- Tables of the Nova.Web example (SQLite). start.sh turns this into App_Data/NovaWeb.db.
-- Translations: one column per language (Language.V2, DBStructure LanguagePerCol).
CREATE TABLE [Translations] ([LanguageCode] TEXT NOT NULL PRIMARY KEY, [de] TEXT, [en] TEXT);
INSERT INTO [Translations] VALUES ('Notice.Caption', 'Hinweis', 'Notice');
INSERT INTO [Translations] VALUES ('Page.Title', 'Beispiel', 'Example');
INSERT INTO [Translations] VALUES ('Button.Save', 'Speichern', NULL);

-- Users of Provider.MembershipProvider (default commands: Email, Kennwort); the password of
-- demo@example.org is "demo!pass1", stored as a PasswordHasher hash (passwordFormat="Hashed").
CREATE TABLE [Benutzer] ([Email] TEXT NOT NULL PRIMARY KEY, [Kennwort] TEXT);
INSERT INTO [Benutzer] VALUES ('demo@example.org', '$NOVAHASH$V1$10000$N+fRSGCi2ray4bqs2X0lDWp25Wo3HFb25mhd13Wd1NB+4e8d');
-- reset@example.org gets a new password through PasswordResetService (same starting hash).
INSERT INTO [Benutzer] VALUES ('reset@example.org', '$NOVAHASH$V1$10000$N+fRSGCi2ray4bqs2X0lDWp25Wo3HFb25mhd13Wd1NB+4e8d');

-- Tokens of PasswordReset.PasswordResetService (the columns of PasswordResetTokensDbUpdate).
CREATE TABLE [PasswordResetTokens] ([PasswordResetTokenId] INTEGER PRIMARY KEY AUTOINCREMENT, [User] TEXT NOT NULL, [Token] TEXT NOT NULL, [Expiry] DATETIME NOT NULL);
