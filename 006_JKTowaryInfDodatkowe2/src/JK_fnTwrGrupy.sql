-- Paths of the product groups (CDN.TwrGrupy, TwG_GIDTyp = -16) from a top group down, joined
-- with "\": of group codes for @Nazwy = 0, of group names otherwise.
CREATE FUNCTION [dbo].[JK_fnTwrGrupy] (@Nazwy INT)
RETURNS TABLE
AS
RETURN
WITH Sciezki (GIDNumer, sciezka) AS (
    SELECT g.TwG_GIDNumer, CAST(CASE WHEN @Nazwy = 0 THEN g.TwG_Kod ELSE g.TwG_Nazwa END AS NVARCHAR(4000))
    FROM CDN.TwrGrupy g
    WHERE g.TwG_GIDTyp = -16 AND NOT EXISTS (SELECT 1 FROM CDN.TwrGrupy n WHERE n.TwG_GIDTyp = -16 AND n.TwG_GIDNumer = g.TwG_GrONumer AND n.TwG_GIDNumer <> g.TwG_GIDNumer)
    UNION ALL
    SELECT g.TwG_GIDNumer, CAST(s.sciezka + '\' + CASE WHEN @Nazwy = 0 THEN g.TwG_Kod ELSE g.TwG_Nazwa END AS NVARCHAR(4000))
    FROM CDN.TwrGrupy g JOIN Sciezki s ON g.TwG_GrONumer = s.GIDNumer
    WHERE g.TwG_GIDTyp = -16 AND g.TwG_GIDNumer <> g.TwG_GrONumer
)
SELECT GIDNumer, sciezka FROM Sciezki
