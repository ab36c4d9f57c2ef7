namespace LinqDataAccess.Repository
{
    // The report form creates these three and calls nothing on them; their figures come from
    // LinqDataAccess.Produzione.Repository.
    public class RapportiniRepository
    {
    }

    public class MetriEsplorazioneRepository
    {
    }

    public class SterileRepository
    {
    }
}
