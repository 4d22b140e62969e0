-- ann owns submission 42 in cart 3; eve's profile names the same submission, which is not hers.
INSERT INTO Users (pId, Username, ApplicationName, Email, IsApproved, IsLockedOut, IsOnLine, LastActivityDate, LastLoginDate,
    LastPasswordChangedDate, CreationDate, LastLockedOutDate, FailedPasswordAttemptCount, FailedPasswordAttemptWindowStart,
    FailedPasswordAnswerAttemptCount, FailedPasswordAnswerAttemptWindowStart) VALUES
    ('6f1c2a3e-0000-4000-8000-000000000001', 'ann', '/', 'ann@example.com', 1, 0, 0, '2026-01-01', '2026-01-01', '2026-01-01', '2026-01-01', '2026-01-01', 0, '2026-01-01', 0, '2026-01-01'),
    ('6f1c2a3e-0000-4000-8000-000000000002', 'eve', '/', 'eve@example.com', 1, 0, 0, '2026-01-01', '2026-01-01', '2026-01-01', '2026-01-01', '2026-01-01', 0, '2026-01-01', 0, '2026-01-01');
INSERT INTO Profiles VALUES ('ann', 'CartID', '3'), ('ann', 'SubmissionID', '42'), ('eve', 'CartID', '3'), ('eve', 'SubmissionID', '42');
INSERT INTO Submissions VALUES (42, 3, '6f1c2a3e-0000-4000-8000-000000000001', 'Ann', 'Lee', '1 Main St', 'Springfield', 'IL', '62701',
    '555-0101', 'PO 9', '2020', 'Ford', 'Focus', 'Grip X', '205/55R16', 'P-77');
