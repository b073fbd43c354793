-- MyNWTables.mdw: the workgroup information file's accounts. Jet lets in a user ID (any case)
-- only with its password (exact case); an empty user ID is Admin.
CREATE TABLE Users (UserName TEXT PRIMARY KEY, Password TEXT NOT NULL);
INSERT INTO Users VALUES ('Admin', 'nwadmin'), ('Clerk', 'nwclerk');
