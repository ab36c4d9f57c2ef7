namespace LinqDataAccess.Produzione.Model
{
    /// <summary>
    /// Zone of a site, with the codes of cantiere.zona: 0 Nord, 1 Sud, 2 generale (CDC),
    /// 3 Estensione Sud, 4 Estensione Nord.
    /// </summary>
    public enum Zona
    {
        Nord = 0,
        Sud = 1,
        CDC = 2,
        EstSud = 3,
        EstNord = 4
    }

    /// <summary>
    /// Production site or exploration site (cantiere.esplorazione).
    /// </summary>
    public enum TipoCantiere
    {
        Produzione,
        Esplorazione
    }

    /// <summary>
    /// Bianco: doc and white talc; Grigio: the talc share of the grey (coefficiente); SottoCemento:
    /// all the talc of reports under cement; Sterile: the waste share of the grey.
    /// </summary>
    public enum QualitaTalco
    {
        Bianco,
        Grigio,
        SottoCemento,
        Sterile
    }
}
