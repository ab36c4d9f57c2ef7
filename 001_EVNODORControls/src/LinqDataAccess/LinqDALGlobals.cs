using System.Data.EntityClient;
using System.Data.SqlClient;
using LinqDataAccess.Officina.Model;
using LinqDataAccess.Produzione.Model;

namespace LinqDataAccess
{
	/// <summary>
	/// Process-wide singleton holding the connection settings of the production and workshop
	/// models, like ControlsDALGlobals. The program's start sets ServerName, Catalog, User and
	/// Password before the first form creates a context.
	/// </summary>
	public sealed class LinqDALGlobals
	{
		private static readonly LinqDALGlobals instance = new LinqDALGlobals();

		static LinqDALGlobals()
		{
		}

		private LinqDALGlobals()
		{
		}

		public static LinqDALGlobals Instance
		{
			get { return instance; }
		}

		public string ServerName { get; set; }
		public string Catalog { get; set; }
		public string User { get; set; }
		public string Password { get; set; }

		/// <summary>
		/// Built on every call from the current settings; MARS lets lazy navigations load while
		/// an outer query is still being read.
		/// </summary>
		private string GetEntityConnectionString(string modello)
		{
			SqlConnectionStringBuilder sqlBuilder = new SqlConnectionStringBuilder();
			sqlBuilder.DataSource = ServerName;
			sqlBuilder.InitialCatalog = Catalog;
			sqlBuilder.IntegratedSecurity = false;
			sqlBuilder.UserID = User;
			sqlBuilder.Password = Password;
			sqlBuilder.MultipleActiveResultSets = true;

			EntityConnectionStringBuilder entityBuilder = new EntityConnectionStringBuilder();
			entityBuilder.Provider = "System.Data.SqlClient";
			entityBuilder.ProviderConnectionString = sqlBuilder.ToString();
			// The paths are the logical names of the embedded model resources.
			entityBuilder.Metadata = string.Format("res://*/{0}.csdl|res://*/{0}.ssdl|res://*/{0}.msl", modello);
			return entityBuilder.ToString();
		}

		/// <summary>
		/// Restituisce un nuovo contesto del database di produzione
		/// </summary>
		public ProduzioneDataModel GetNewProduzioneDataContext()
		{
			return new ProduzioneDataModel(GetEntityConnectionString("LinqDataAccess.Produzione.Model.ProduzioneDataModel"));
		}

		/// <summary>
		/// Restituisce un nuovo contesto del database dell'officina
		/// </summary>
		public OfficinaDataModel GetNewOfficinaDataContext()
		{
			return new OfficinaDataModel(GetEntityConnectionString("LinqDataAccess.Officina.Model.OfficinaDataModel"));
		}
	}
}
