/*
 * Entry point that passes one ralreTor instance to ServiceBase.Run, which hands it to the Service
 * Control Manager.
 */
using System.ServiceProcess;

namespace ralreTorService
{
    static class Program
    {
        /// <summary>
        /// Punto di ingresso principale dell'applicazione.
        /// </summary>
        static void Main()
        {
            ServiceBase[] ServicesToRun;
		
            ServicesToRun = new ServiceBase[] 
	            { 
		            new ralreTor()
	            };
            
            // Run blocks until the service stops.
            ServiceBase.Run(ServicesToRun);
        }
    }
}
