-- The SMS / Zalo gateway on this machine (stubs/SmsApi, port 8091); the brand, token and templates are the user's to enter.
INSERT INTO AP_tblSmsBrand (ApiUrl) VALUES ('http://localhost:8091/');
