-- The errors of the lines a save staged under SessionID (Func.AP_DataErr): one row a faulty cell (RowID, ColID, ErrorText),
-- checked against the account list: an unknown, summary or locked account, or a project/job/cost the account asks for left empty.
-- The staged lines read here are the journal lines of GA_tblEntryDetail.

DELIMITER //

CREATE PROCEDURE CZ_spDataError_Get(IN SessionID VARCHAR(20), IN TransID VARCHAR(10), IN BranchID VARCHAR(10), IN EntryDate DATE,
    IN SignalID VARCHAR(20), IN UserID VARCHAR(20), IN iSave TINYINT)
BEGIN
    SELECT d.RowID, 'AccountID' AS ColID,
           CASE WHEN a.AccountID IS NULL THEN N'Tài khoản không có trong danh mục.'
                WHEN a.IsParent = 1 THEN N'Tài khoản tổng hợp: không hạch toán vào tài khoản này.'
                ELSE N'Tài khoản đã bị khóa.' END AS ErrorText
      FROM GA_tblEntryDetail d LEFT JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE d.SessionID = SessionID AND (a.AccountID IS NULL OR a.IsParent = 1 OR a.IsLocked = 1)
    UNION ALL
    SELECT d.RowID, 'ProjID', N'Tài khoản này cần Công trình / Dự án.'
      FROM GA_tblEntryDetail d JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE d.SessionID = SessionID AND a.IsProj = 1 AND d.ProjID = ''
    UNION ALL
    SELECT d.RowID, 'JobID', N'Tài khoản này cần Công việc.'
      FROM GA_tblEntryDetail d JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE d.SessionID = SessionID AND a.IsJob = 1 AND d.JobID = ''
    UNION ALL
    SELECT d.RowID, 'CostID', N'Tài khoản này cần Khoản mục chi phí.'
      FROM GA_tblEntryDetail d JOIN CL_tblAccountList a ON a.AccountID = d.AccountID
     WHERE d.SessionID = SessionID AND a.IsCost = 1 AND d.CostID = '';
END //

DELIMITER ;
