using System.Configuration;

namespace GALRIRIX.BLL
{
    public enum PRODUCT_TYPES
    {
        TRIAL,
        STANDART
    }

    /// <summary>
    /// Application singleton: the product type the licence gave, support state and the facades.
    /// The facades take their addresses from the appSettings "FaConnectionString" and "RequestsUrl".
    /// </summary>
    public class Home
    {
        private static Home _instance;

        /// <summary>Set by the host from its licence; without one the product runs as TRIAL.</summary>
        public static PRODUCT_TYPES PROGRAM_TYPE = PRODUCT_TYPES.TRIAL;

        public static Home Instance => _instance ?? (_instance = new Home());

        /// <summary>True only when the host's licence check confirmed a support contract.</summary>
        public bool HasValidSupport { get; set; }

        public FinAnalizFacade FinAnalizFacade { get; }

        public RequestsFacade RequestsFacade { get; }

        private Home()
        {
            FinAnalizFacade = new FinAnalizFacade(ConfigurationManager.AppSettings["FaConnectionString"]);
            RequestsFacade = new RequestsFacade(ConfigurationManager.AppSettings["RequestsUrl"]);
        }
    }
}
