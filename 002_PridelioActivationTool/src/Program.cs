/*
 * Starts the activation tool: sets up logging, reads the product id and culture from app settings,
 * applies the culture to the UI thread, and allows one running instance per product id through a
 * named mutex before running the main form. Each failed step is logged and ends the process
 * without showing anything.
 */
namespace Pridelio.ActivationTool
{
    using log4net;
    using log4net.Config;
    using Pridelio.ActivationTool.Core;
    using System;
    using System.Configuration;
    using System.Globalization;
    using System.Threading;
    using System.Windows.Forms;

    internal static class Program
    {
        [STAThread]
        private static void Main()
        {
            Initialize();

            string culture;
            CultureInfo fallbackCulture;
            string productGuid;

            if (!LoadSettings(out culture, out fallbackCulture, out productGuid))
            {
                return;
            }

            SelectCulture(culture, fallbackCulture);

            if (string.IsNullOrEmpty(productGuid))
            {
                LoggerHelper.LogError("Cant find string value in resources with key = CompanyName.Tapi");
                return;
            }

            bool createdNew;
            // Holding the mutex named after the product id means a second start with the same id
            // finds createdNew false and exits.
            var mutex = new Mutex(true, "TapiActTool" + productGuid, out createdNew);

            if (createdNew == false)
            {
                LoggerHelper.LogError("Multiple instance is not allowed!");
                return;
            }

            LoggerHelper.LogInfo("Tool Start");

            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new ActivationToolForm());

            // Keeps the mutex reachable until the form closes; otherwise it could be collected
            // mid-run, freeing the name for a second instance.
            GC.KeepAlive(mutex);
        }

        private static void Initialize()
        {
            XmlConfigurator.Configure();
            LoggerHelper.Initialize(LogManager.GetLogger(typeof(Program)));
        }

        private static bool LoadSettings(out string culture, out CultureInfo fallbackCulture, out string productGuid)
        {
            productGuid = string.Empty;
            culture = "en-US";
            fallbackCulture = new CultureInfo(culture);

            try
            {
                productGuid = ConfigurationManager.AppSettings["CompanyName.Tapi"];
                // A missing key yields null; for UserCulture that makes SelectCulture fail and
                // fall back to en-US, for the product id it makes Main exit.
                culture = ConfigurationManager.AppSettings["UserCulture"];
            }
            catch (ConfigurationErrorsException)
            {
                LoggerHelper.LogError("Can not load application settings!");
                return false;
            }

            return true;
        }

        private static void SelectCulture(string culture, CultureInfo ci)
        {
            try
            {
                ci = new CultureInfo(culture);
            }
            catch (Exception)
            {
                LoggerHelper.LogError("Invalid culture name!");
            }

            // ci is still the en-US fallback unless the configured name parsed.
            Thread.CurrentThread.CurrentCulture = ci;
            Thread.CurrentThread.CurrentUICulture = ci;
        }
    }
}
