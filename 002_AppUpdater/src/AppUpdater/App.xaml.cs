using System.Windows;

namespace AppUpdater
{
    public partial class App : Application
    {
    }
}
