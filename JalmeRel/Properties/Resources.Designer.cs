namespace ICAO_Position.Properties {
    using System.Drawing;
    using System.Resources;

    /// <summary>The program's resources: the SELLAVEX icon.</summary>
    internal static class Resources {
        private static ResourceManager resourceMan;

        internal static ResourceManager ResourceManager {
            get {
                if (resourceMan == null) resourceMan = new ResourceManager("ICAO_Position.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static Icon SELLAVEX {
            get { return (Icon)ResourceManager.GetObject("SELLAVEX"); }
        }
    }
}
