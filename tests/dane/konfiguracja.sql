-- Configuration catalog of the ERP for the stand-in: the list of companies.
CREATE TABLE CDN.Bazy (Baz_BazID int PRIMARY KEY, Baz_Nazwa nvarchar(50), Baz_Dostep nvarchar(250), Baz_Nieaktywna int);
INSERT INTO CDN.Bazy VALUES (1, 'Firma1', 'NET:CDN_Firma1,localhost', 0);
INSERT INTO CDN.Bazy VALUES (2, 'Firma2', 'NET:CDN_Firma2,localhost', 0);
INSERT INTO CDN.Bazy VALUES (3, 'Archiwum', 'NET:CDN_Archiwum,localhost', 1)
