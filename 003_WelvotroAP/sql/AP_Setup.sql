-- AP setup (AP_clsSetup in Libs): one row read by SELECT TOP(1) * FROM AP_tblSetup, written by AP_spSetup_Save.

CREATE TABLE AP_tblSetup (
    DecOrgl     TINYINT UNSIGNED NOT NULL DEFAULT 2,
    DecQty      TINYINT UNSIGNED NOT NULL DEFAULT 2,
    DecUnit     TINYINT UNSIGNED NOT NULL DEFAULT 2,
    DecDecimal  VARCHAR(1)   NOT NULL DEFAULT '.',
    DecGroup    VARCHAR(1)   NOT NULL DEFAULT ',',
    SignatureH  FLOAT        NOT NULL DEFAULT 0,
    iApp        TINYINT UNSIGNED NOT NULL DEFAULT 0,
    iInvVatE    TINYINT UNSIGNED NOT NULL DEFAULT 0,
    IsDepend    BOOLEAN      NOT NULL DEFAULT 0,
    IsDual      BOOLEAN      NOT NULL DEFAULT 0,
    IsInvVat    BOOLEAN      NOT NULL DEFAULT 0,
    IsPostBal   BOOLEAN      NOT NULL DEFAULT 1,
    IsDatePrt   BOOLEAN      NOT NULL DEFAULT 1,
    IsFooterPrt BOOLEAN      NOT NULL DEFAULT 1,
    IsSignerPrt BOOLEAN      NOT NULL DEFAULT 0,
    IsLogoPrt   BOOLEAN      NOT NULL DEFAULT 1,
    IsQRCode    BOOLEAN      NOT NULL DEFAULT 1,
    IsBackPrt   BOOLEAN      NOT NULL DEFAULT 0,
    IsColor     BOOLEAN      NOT NULL DEFAULT 0,
    IsSize      BOOLEAN      NOT NULL DEFAULT 0,
    IsAbc       BOOLEAN      NOT NULL DEFAULT 0,
    IsLotSeri   BOOLEAN      NOT NULL DEFAULT 0,
    IsLocal     BOOLEAN      NOT NULL DEFAULT 0,
    IsQtyUM2    BOOLEAN      NOT NULL DEFAULT 0,
    IsQtyUM3    BOOLEAN      NOT NULL DEFAULT 0,
    IsMergeVat  BOOLEAN      NOT NULL DEFAULT 0,
    IsInv7No    BOOLEAN      NOT NULL DEFAULT 1,
    CreatorID   VARCHAR(20)  NOT NULL DEFAULT '',
    CreatedDate DATETIME     NOT NULL DEFAULT CURRENT_TIMESTAMP
);

DELIMITER //

-- The table holds one row: the save replaces it.
CREATE PROCEDURE AP_spSetup_Save(IN DecOrgl TINYINT, IN DecQty TINYINT, IN DecUnit TINYINT, IN DecDecimal VARCHAR(1),
    IN DecGroup VARCHAR(1), IN SignatureH FLOAT, IN iApp TINYINT, IN iInvVatE TINYINT, IN IsDepend BOOLEAN, IN IsDual BOOLEAN,
    IN IsInvVat BOOLEAN, IN IsPostBal BOOLEAN, IN IsDatePrt BOOLEAN, IN IsFooterPrt BOOLEAN, IN IsSignerPrt BOOLEAN,
    IN IsLogoPrt BOOLEAN, IN IsQRCode BOOLEAN, IN IsBackPrt BOOLEAN, IN IsColor BOOLEAN, IN IsSize BOOLEAN, IN IsAbc BOOLEAN,
    IN IsLotSeri BOOLEAN, IN IsQtyUM2 BOOLEAN, IN IsQtyUM3 BOOLEAN, IN IsLocal BOOLEAN, IN IsMergeVat BOOLEAN,
    IN IsInv7No BOOLEAN, IN CreatorID VARCHAR(20))
BEGIN
    DELETE s FROM AP_tblSetup s;
    INSERT INTO AP_tblSetup (DecOrgl, DecQty, DecUnit, DecDecimal, DecGroup, SignatureH, iApp, iInvVatE, IsDepend, IsDual,
        IsInvVat, IsPostBal, IsDatePrt, IsFooterPrt, IsSignerPrt, IsLogoPrt, IsQRCode, IsBackPrt, IsColor, IsSize, IsAbc,
        IsLotSeri, IsQtyUM2, IsQtyUM3, IsLocal, IsMergeVat, IsInv7No, CreatorID)
    VALUES (DecOrgl, DecQty, DecUnit, DecDecimal, DecGroup, SignatureH, iApp, iInvVatE, IsDepend, IsDual,
        IsInvVat, IsPostBal, IsDatePrt, IsFooterPrt, IsSignerPrt, IsLogoPrt, IsQRCode, IsBackPrt, IsColor, IsSize, IsAbc,
        IsLotSeri, IsQtyUM2, IsQtyUM3, IsLocal, IsMergeVat, IsInv7No, IFNULL(CreatorID, ''));
END //

DELIMITER ;
