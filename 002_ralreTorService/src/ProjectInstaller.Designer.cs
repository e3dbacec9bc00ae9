using System.ServiceProcess;
using System.ComponentModel;
using System.Configuration.Install;

namespace ralreTorService
{
    partial class ProjectInstaller
    {
        /// <summary>
        /// Variabile di progettazione necessaria.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        #region Codice generato da Progettazione componenti

        // Installer services
        private System.ServiceProcess.ServiceProcessInstaller ralreTorInstaller;
        private System.ServiceProcess.ServiceInstaller ralreTorInstallerService;
        #endregion
    }
}
