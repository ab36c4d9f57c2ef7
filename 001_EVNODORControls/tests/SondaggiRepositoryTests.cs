using System;
using EVNODOR.Controls.DAL;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.DAL.Repository;
using Xunit;

namespace EVNODOR.Controls.Tests
{
    public class SondaggiRepositoryTests
    {
        /// <summary>
        /// The database of the tests, as the program's start points at it: PM_TDS_PORT and PM_CATALOG
        /// when set, else the program's settings (127.0.0.1,14330, PM, pm/pm).
        /// </summary>
        internal static PMDataModel BancaDati()
        {
            var globali = ControlsDALGlobals.Instance;
            globali.ServerName = "127.0.0.1," + (Environment.GetEnvironmentVariable("PM_TDS_PORT") ?? "14330");
            globali.Catalog = Environment.GetEnvironmentVariable("PM_CATALOG") ?? "PM";
            globali.User = "pm";
            globali.Password = "pm";
            return globali.GetNewProductionDataContext();
        }

        [Fact]
        public void GetTotaliSondaggi_PerZona_SoloIFiniNelPeriodo()
        {
            var dal = new DateTime(2047, 5, 1);
            var al = new DateTime(2047, 5, 31);
            using (var db = BancaDati())
            {
                // One open connection and a transaction never committed: the rows stay unseen by
                // the other tests and go when it is undone.
                db.Connection.Open();
                using (db.Connection.BeginTransaction())
                {
                    // Sites 9800-9804 in zona 0 Nord, 1 Sud, 3 Est. Sud, 4 Est. Nord, 2 Generale.
                    int[] zone = { 0, 1, 3, 4, 2 };
                    for (int i = 0; i < zone.Length; i++)
                    {
                        db.cantiere.AddObject(new cantiere { id = 9800 + i, nome = "Sondaggi " + i, zona = zone[i] });
                        db.sondaggi.AddObject(new sondaggi { cantiere = 9800 + i, nome = "S" + i, inizio_foro = dal.AddDays(i), fine_foro = dal.AddDays(2 * i + 1), metri = 10 * (i + 1), turni = i + 0.5 });
                    }
                    // Still open, and ended before the period: neither counts.
                    db.sondaggi.AddObject(new sondaggi { cantiere = 9800, nome = "aperto", inizio_foro = dal, metri = 100, turni = 9 });
                    db.sondaggi.AddObject(new sondaggi { cantiere = 9800, nome = "prima", inizio_foro = dal.AddDays(-9), fine_foro = dal.AddDays(-1), metri = 100, turni = 9 });
                    db.SaveChanges();

                    var totali = new SondaggiRepository().GetTotaliSondaggi(db, dal, al);

                    // Days count both ends: from day i to day 2i + 1 is i + 2 days.
                    Assert.Equal(new double[] { 10, 2, 0.5 }, new[] { totali.MetriNord, totali.GiorniNord, totali.TurniNord });
                    Assert.Equal(new double[] { 20, 3, 1.5 }, new[] { totali.MetriSud, totali.GiorniSud, totali.TurniSud });
                    Assert.Equal(new double[] { 30, 4, 2.5 }, new[] { totali.MetriEstSud, totali.GiorniEstSud, totali.TurniEstSud });
                    Assert.Equal(new double[] { 40, 5, 3.5 }, new[] { totali.MetriEstNord, totali.GiorniEstNord, totali.TurniEstNord });
                }
            }
        }
    }
}
