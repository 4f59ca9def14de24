namespace Pridelio.ActivationTool.Properties
{
    using System.Diagnostics;
    using System.CodeDom.Compiler;
    using System.Resources;
    using System.Globalization;
    using System.Reflection;
    using System.Drawing;
    using System.ComponentModel;

    [DebuggerNonUserCode, GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    internal class Resources
    {
        private static ResourceManager _resourceMan;
        private static CultureInfo _resourceCulture;

        internal Resources()
        {
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        internal static ResourceManager ResourceManager
        {
            get
            {
                ResourceManager manager = _resourceMan;
                if (ReferenceEquals(manager, null))
                {
                    ResourceManager temp = new ResourceManager("Pridelio.ActivationTool.Properties.Resources", typeof(Resources).Assembly);
                    _resourceMan = temp;
                    manager = temp;
                }
                return manager;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        internal static CultureInfo Culture
        {
            get
            {
                return _resourceCulture;
            }
            set
            {
                _resourceCulture = value;
            }
        }

        internal static string ActivateBtnTitle
        {
            get
            {
                return ResourceManager.GetString("ActivateBtnTitle", _resourceCulture);
            }
        }

        internal static string ActivationHeaderText
        {
            get
            {
                return ResourceManager.GetString("ActivationHeaderText", _resourceCulture);
            }
        }

        internal static string ActivationOfflineModeMessageText
        {
            get
            {
                return ResourceManager.GetString("ActivationOfflineModeMessageText", _resourceCulture);
            }
        }

        internal static string AskLicenseMessageText
        {
            get
            {
                return ResourceManager.GetString("AskLicenseMessageText", _resourceCulture);
            }
        }

        internal static Bitmap BackgroundLarge
        {
            get
            {
                object obj = ResourceManager.GetObject("BackgroundLarge", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static Bitmap BackgroundSmall
        {
            get
            {
                object obj = ResourceManager.GetObject("BackgroundSmall", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static string BindBtnTitle
        {
            get
            {
                return ResourceManager.GetString("BindBtnTitle", _resourceCulture);
            }
        }

        internal static string BindingHeaderText
        {
            get
            {
                return ResourceManager.GetString("BindingHeaderText", _resourceCulture);
            }
        }

        internal static string BindingNoConnectionMessageText
        {
            get
            {
                return ResourceManager.GetString("BindingNoConnectionMessageText", _resourceCulture);
            }
        }

        internal static Bitmap button_background
        {
            get
            {
                object obj = ResourceManager.GetObject("button_background", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static Bitmap button_background_small
        {
            get
            {
                object obj = ResourceManager.GetObject("button_background_small", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static string CancelBtnTitle
        {
            get
            {
                return ResourceManager.GetString("CancelBtnTitle", _resourceCulture);
            }
        }

        internal static string CancellationHeaderText
        {
            get
            {
                return ResourceManager.GetString("CancellationHeaderText", _resourceCulture);
            }
        }

        internal static string CancellationOfflineModeMessageText
        {
            get
            {
                return ResourceManager.GetString("CancellationOfflineModeMessageText", _resourceCulture);
            }
        }

        internal static string CloseBtnTitle
        {
            get
            {
                return ResourceManager.GetString("CloseBtnTitle", _resourceCulture);
            }
        }

        internal static string ErrorMessageTitle
        {
            get
            {
                return ResourceManager.GetString("ErrorMessageTitle", _resourceCulture);
            }
        }

        internal static string ErrorNameIsEmpty
        {
            get
            {
                return ResourceManager.GetString("ErrorNameIsEmpty", _resourceCulture);
            }
        }

        internal static string ErrorNameIsInvalid
        {
            get
            {
                return ResourceManager.GetString("ErrorNameIsInvalid", _resourceCulture);
            }
        }

        internal static string ErrorPasswordIsEmpty
        {
            get
            {
                return ResourceManager.GetString("ErrorPasswordIsEmpty", _resourceCulture);
            }
        }

        internal static string ErrorSaveLicense
        {
            get
            {
                return ResourceManager.GetString("ErrorSaveLicense", _resourceCulture);
            }
        }

        internal static string ErrorSaveRequest
        {
            get
            {
                return ResourceManager.GetString("ErrorSaveRequest", _resourceCulture);
            }
        }

        internal static string ErrorTokenIsEmpty
        {
            get
            {
                return ResourceManager.GetString("ErrorTokenIsEmpty", _resourceCulture);
            }
        }

        internal static string ErrorTokenIsNotForThisProduct
        {
            get
            {
                return ResourceManager.GetString("ErrorTokenIsNotForThisProduct", _resourceCulture);
            }
        }

        internal static string ErrorTokenIsNotValid
        {
            get
            {
                return ResourceManager.GetString("ErrorTokenIsNotValid", _resourceCulture);
            }
        }

        internal static Bitmap footer
        {
            get
            {
                object obj = ResourceManager.GetObject("footer", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static string FormTitle
        {
            get
            {
                return ResourceManager.GetString("FormTitle", _resourceCulture);
            }
        }

        internal static Bitmap header
        {
            get
            {
                object obj = ResourceManager.GetObject("header", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static Bitmap info
        {
            get
            {
                object obj = ResourceManager.GetObject("info", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static string InputInstallationIdMessageText
        {
            get
            {
                return ResourceManager.GetString("InputInstallationIdMessageText", _resourceCulture);
            }
        }

        internal static string InputTokenMessageText
        {
            get
            {
                return ResourceManager.GetString("InputTokenMessageText", _resourceCulture);
            }
        }

        internal static string InstallationIdValidationMessageText
        {
            get
            {
                return ResourceManager.GetString("InstallationIdValidationMessageText", _resourceCulture);
            }
        }

        internal static string LicenseValidationMessageText
        {
            get
            {
                return ResourceManager.GetString("LicenseValidationMessageText", _resourceCulture);
            }
        }

        internal static Bitmap message_box_background
        {
            get
            {
                object obj = ResourceManager.GetObject("message_box_background", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static Bitmap message_box_background_large
        {
            get
            {
                object obj = ResourceManager.GetObject("message_box_background_large", _resourceCulture);
                return (Bitmap) obj;
            }
        }

        internal static string ReactivateBtnTitle
        {
            get
            {
                return ResourceManager.GetString("ReactivateBtnTitle", _resourceCulture);
            }
        }

        internal static string ReactivationHeaderText
        {
            get
            {
                return ResourceManager.GetString("ReactivationHeaderText", _resourceCulture);
            }
        }

        internal static string ReactivationOfflineModeMessageText
        {
            get
            {
                return ResourceManager.GetString("ReactivationOfflineModeMessageText", _resourceCulture);
            }
        }

        internal static string RequestNotSavedMessageText
        {
            get
            {
                return ResourceManager.GetString("RequestNotSavedMessageText", _resourceCulture);
            }
        }

        internal static string SaveRequestMessageText
        {
            get
            {
                return ResourceManager.GetString("SaveRequestMessageText", _resourceCulture);
            }
        }

        internal static string UninstallationOfflineModeMessageText
        {
            get
            {
                return ResourceManager.GetString("UninstallationOfflineModeMessageText", _resourceCulture);
            }
        }
    }
}
