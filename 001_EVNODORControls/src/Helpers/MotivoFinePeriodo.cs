/*
 * Three codes numbered 1 to 3, so default zero matches none.
 */
namespace EVNODOR.Controls.Helpers
{
    public enum MotivoFinePeriodo
    {

        NuovoUtilizzoEsplosivo = 1,
        UtilizzoMacchineAbbattimento = 2,
        UltimoUtilizzoCantiere = 3


    }
}
