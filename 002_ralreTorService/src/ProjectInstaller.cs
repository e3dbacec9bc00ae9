/*
 * Installer that installation tools find through RunInstaller(true). It registers the service
 * "ralreTorAlignService" to run under the LocalSystem account.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.Configuration.Install;
using System.ServiceProcess;

namespace ralreTorService
{
    [RunInstaller(true)]
    public partial class ProjectInstaller : Installer
    {
        #region constructor

        public ProjectInstaller()
        {
            // Adds the process installer and the service installer to Installers, with the same
            // service name that ralreTor sets for itself.
            InitializeComponent();
        }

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
        /// Imposto Account e Nome del servizio.
        /// </summary>
        private void InitializeComponent()
        {
	        this.ralreTorInstaller = new System.ServiceProcess.ServiceProcessInstaller();
	        this.ralreTorInstallerService = new System.ServiceProcess.ServiceInstaller();

	        this.ralreTorInstaller.Account = System.ServiceProcess.ServiceAccount.LocalSystem;
	        this.ralreTorInstaller.Password = null;
	        this.ralreTorInstaller.Username = null;
	        this.ralreTorInstallerService.ServiceName = "ralreTorAlignService";
	        this.Installers.AddRange(new System.Configuration.Install.Installer[] {
					    this.ralreTorInstaller,
					    this.ralreTorInstallerService});
        }

        #endregion
    }
}
