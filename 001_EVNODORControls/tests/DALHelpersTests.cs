using System.Data;
using EVNODOR.Controls.DAL.Model;
using EVNODOR.Controls.DAL.Repository;
using LinqDataAccess;
using Xunit;

namespace EVNODOR.Controls.Tests
{
    public class DALHelpersTests
    {
        // No database is reached: adding and attaching only track entities in the context.
        private const string Connessione = "metadata=res://*/DAL.Model.PMDataModel.csdl|res://*/DAL.Model.PMDataModel.ssdl|res://*/DAL.Model.PMDataModel.msl;"
            + "provider=System.Data.SqlClient;provider connection string=\"Data Source=127.0.0.1\"";

        [Fact]
        public void CanAdd_SoloLeEntitaCheIlContestoNonTraccia()
        {
            using (var db = new PMDataModel(Connessione))
            {
                var repository = new AvanzamentoCantieriRepository();
                var nuovo = new avanzamento_galleria { Metri = 12 };
                Assert.True(DALHelpers.CanAdd(db, nuovo));

                repository.Add(db, nuovo);
                repository.Add(db, nuovo);
                Assert.Equal(EntityState.Added, nuovo.EntityState);
                Assert.False(DALHelpers.CanAdd(db, nuovo));

                // A row loaded for editing is tracked as well: saving it must not insert it again.
                var caricato = new avanzamento_galleria { Id = 7 };
                db.avanzamento_galleria.Attach(caricato);
                repository.Add(db, caricato);
                Assert.Equal(EntityState.Unchanged, caricato.EntityState);
            }
        }
    }
}
