/*
 * Windows service that reads RalreTor.xml from the executable's folder when it is built. It takes
 * server, database, user and password from value attributes and uses them to create a WatchFolder.
 * Start and stop are written as Information entries to the Application event log under the
 * ralreTorPlus source.
 */
using MonitorServices;
using System.Diagnostics;
using System.ServiceProcess;
using System.Xml;

namespace ralreTorService
{
    public partial class ralreTor : ServiceBase
    {
        #region Class Variables
           /// <summary>
           /// Built once in the constructor from the four connection parameters in the
           /// configuration.
           /// </summary>
           private WatchFolder _watchFolder;
           private XmlDocument _configuration;
        #endregion

        #region services

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Imposto il nome del servizio.
        /// </summary>
        private void InitializeComponent()
        {
            this.ServiceName = "ralreTorAlignService";
        }

		/// <summary>
		/// Registers the ralreTorPlus source in the Application log on first use, which needs
		/// administrative rights, then writes one entry.
		/// </summary>
		private static void LogEvent(string Message, EventLogEntryType type)
		{
			string source = "ralreTorPlus";
			string logType = "Application";

			if(!System.Diagnostics.EventLog.SourceExists(source))
			{
				System.Diagnostics.EventLog.CreateEventSource(source,logType);
			}

			using (EventLog logNew = new EventLog())
			{
				logNew.Source = source;
				logNew.WriteEntry(Message, type);
			}
		}

        #endregion

        #region constructor

        public ralreTor()
        {
	        InitializeComponent();

            // carico dati di configurazione
            _configuration = new System.Xml.XmlDocument();
            // The path is resolved against the executable's folder, since the working directory
            // of a service is usually the system folder.
            _configuration.Load(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "RalreTor.xml"));

            // ricavo i parametri per il collegamento al database
            string server = _configuration.SelectNodes("//server/@value")[0].Value;
            // Each lookup takes the first matching attribute; if an element or its value attribute
            // is missing, the lookup throws and the service is never constructed.
            string database = _configuration.SelectNodes("//database/@value")[0].Value;
            string uid = _configuration.SelectNodes("//utente/@value")[0].Value;
            string pwd = _configuration.SelectNodes("//password/@value")[0].Value;

            _watchFolder = new MonitorServices.WatchFolder(uid, pwd, server, database);
        }

        #endregion

        #region event handlers

        protected override void OnStart(string[] args)
		{
            // Reloads the same file and replaces the document read in the constructor; the
            // WatchFolder keeps the credentials it was given then.
            _configuration = new System.Xml.XmlDocument();
            _configuration.Load(System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "RalreTor.xml"));

			LogEvent(Constants.SERVIZIOAVVIATO, EventLogEntryType.Information);
		}

		protected override void OnStop()
		{
			LogEvent(Constants.SERVIZIOFERMATO, EventLogEntryType.Information);
		}

        #endregion
    }
}
