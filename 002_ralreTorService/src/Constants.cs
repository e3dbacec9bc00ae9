/*
 * Log messages and SQL text used by the service. The select statement and both procedure names are
 * built by joining fixed text with XXX, so all three refer to the same name.
 */
namespace ralreTorService
{
    class Constants
    {
        // stringhe di log
        public const string SERVIZIOAVVIATO = "Servizio d'allineamento dati su RALRETOR avviato.";
        public const string SERVIZIOFERMATO = "Servizio d'allineamento dati su RALRETOR fermato.";

        public const string XXX = "XXX";

        // query per allineamento tabelle
        public const string SELECT_RFANAAQUIRENTI = "SELECT * FROM " + Constants.XXX + ";";
        /// <summary>
        /// Procedure names are joined at compile time, e.g. "SPR_DELETE_" + "XXX" gives
        /// "SPR_DELETE_XXX".
        /// </summary>
        public const string SPRDELETEXXXXXXX = "SPR_DELETE_" + Constants.XXX;
        public const string SPRINSERTXXXXXXX = "SPR_INSERT_" + Constants.XXX;
    }
}
