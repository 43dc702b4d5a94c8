// The project's resources (Properties/Resources.resx), as the designer reads them: the banner of
// the ImpresionConducto screen.
namespace GarveMex.Properties
{
    internal class Resources
    {
        static System.Resources.ResourceManager resourceMan;

        internal static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new System.Resources.ResourceManager("GarveMex.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static System.Drawing.Bitmap wellavex_banner
        {
            get { return (System.Drawing.Bitmap)ResourceManager.GetObject("wellavex_banner"); }
        }
    }
}
