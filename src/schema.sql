CREATE TABLE IF NOT EXISTS SystemSettings (
    Name text PRIMARY KEY,
    Value text NOT NULL
);

CREATE TABLE IF NOT EXISTS AdminTreeViewStatus (
    UserID text NOT NULL,
    Node integer NOT NULL,
    Expanded boolean NOT NULL,
    PRIMARY KEY (UserID, Node)
);

CREATE TABLE IF NOT EXISTS PasswordResetAuditing (
    AuditID serial PRIMARY KEY
);
