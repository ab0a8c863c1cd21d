// Stand-in for the outside updater library (namespace httpUpdater) that frmAbout's hidden Update
// button calls. The library is not part of the project and no update server exists here, so Run
// finds no newer version and updates nothing.
namespace httpUpdater
{
    public class Updater
    {
        /// <summary>
        /// Looks for a newer program version; returns true only when one was installed.
        /// </summary>
        public bool Run()
        {
            return false;
        }
    }
}
