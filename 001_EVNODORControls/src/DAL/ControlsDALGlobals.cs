/*
 * Keeps one shared set of SQL Server connection settings and turns them into connection strings on
 * demand: the plain SQL builder is made from ServerName, Catalog, User and Password, then wrapped
 * into an Entity Framework connection string from which each PMDataModel context is created. Both
 * builders are cached on first read, so the four properties must be set before any context is
 * requested, and later changes to them are not seen. Two static helpers also compute SHA-1 hashes
 * of strings.
 */
using System.Data.SqlClient;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using EVNODOR.Controls.DAL.Model;

namespace EVNODOR.Controls.DAL
{
	public sealed class ControlsDALGlobals
	{
		private static readonly ControlsDALGlobals	instance = new ControlsDALGlobals();

		/// <summary>
		/// An explicit static constructor keeps the type from being marked beforefieldinit, so the
		/// instance is created when the class is first touched.
		/// </summary>
		static ControlsDALGlobals()
		{
		}

		private ControlsDALGlobals()
		{
		}

		public static ControlsDALGlobals Instance
		{
			get
			{
				return instance;
			}
		}

		private string	_serverName;
		private string _catalog;
		private string _user;
		private string _password;

		public string Password
		{
			get { return _password; }
			set { _password = value; }
		}

		public string User
		{
			get { return _user; }
			set { _user = value; }
		}

		public string Catalog
		{
			get { return _catalog; }
			set { _catalog = value; }
		}


		public string ServerName
		{
			get { return _serverName; }
			set { _serverName = value; }
		}


		private System.Data.SqlClient.SqlConnectionStringBuilder _sqlBuilder;
		public System.Data.SqlClient.SqlConnectionStringBuilder SqlBuilder
		{
			get
			{
				if (_sqlBuilder == null)
				{
					_sqlBuilder = new SqlConnectionStringBuilder();

					_sqlBuilder.DataSource = _serverName;
					_sqlBuilder.InitialCatalog = _catalog;

					_sqlBuilder.IntegratedSecurity = false;
					_sqlBuilder.UserID = _user;
					_sqlBuilder.Password = _password;
					// Multiple active result sets let lazy navigation loads run while a query's
					// reader is still open, as the repositories do inside their foreach loops.
					_sqlBuilder.MultipleActiveResultSets = true;
				}

				return _sqlBuilder;
			}
		}

		private System.Data.EntityClient.EntityConnectionStringBuilder _productionStringBuilder;
		public System.Data.EntityClient.EntityConnectionStringBuilder ProductionStringBuilder
		{
			get
			{
				if (_productionStringBuilder == null)
				{
					_productionStringBuilder = new System.Data.EntityClient.EntityConnectionStringBuilder();

					_productionStringBuilder.Provider = "System.Data.SqlClient";
					// Reading SqlBuilder here also builds and caches the SQL settings if that has
					// not happened yet.
					_productionStringBuilder.ProviderConnectionString = SqlBuilder.ToString();

					_productionStringBuilder.Metadata = @"res://*/DAL.Model.PMDataModel.csdl|
                                                        res://*/DAL.Model.PMDataModel.ssdl|
                                                        res://*/DAL.Model.PMDataModel.msl";
				}

				return _productionStringBuilder;
			}
		}

		/// <summary>
		/// Restituisce un nuovo contesto del database LINQ
		/// </summary>
		/// <returns>Contesto del database</returns>
		public PMDataModel GetNewProductionDataContext()
		{
			return new PMDataModel(ProductionStringBuilder.ToString());
		}

		public static byte[] GetHash(string inputString)
		{
			HashAlgorithm algorithm = SHA1.Create();
			return algorithm.ComputeHash(Encoding.UTF8.GetBytes(inputString));
		}

		/// <summary>
		/// Two uppercase hex digits per byte, so the 20-byte SHA-1 result becomes 40 characters; a
		/// byte 0x0A appends "0A".
		/// </summary>
		public static string GetHashString(string inputString)
		{
			StringBuilder sb = new StringBuilder();
			foreach (byte b in GetHash(inputString))
				sb.Append(b.ToString("X2"));

			return sb.ToString();
		}


    }
}
