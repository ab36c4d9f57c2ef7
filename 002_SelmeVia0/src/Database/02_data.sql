-- Production Management 3.0: the rows a first start needs.

-- The production manager who logs in first: admin / admin (password = SHA-1 hex, uppercase, as
-- ControlsDALGlobals.GetHashString makes it).
INSERT INTO [dbo].[utenti] ([utente], [password], [responsabile_produzione], [responsabile_personale], [cognome], [nome])
VALUES (N'admin', N'D033E22AE348AEB5660FC2140AEC35850C4DA997', 1, 1, N'Amministratore', NULL)
GO

-- The diesel settings are one row, read and saved in place (frmImpostazioniGasolio).
INSERT INTO [dbo].[impostazioni_gasolio] ([id]) VALUES (1)
GO
