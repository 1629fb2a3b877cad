using System;
using System.IO;
using System.Windows.Forms;
using Crafty.Configuration;

namespace Crafty
{
  internal static class Program
  {
    /// <summary>
    /// Loads the configuration (Crafty.cfg) and the game info (GameInfo.txt) beside the program,
    /// runs the viewer on the file named on the command line, if any, and saves the
    /// configuration when the viewer closes.
    /// </summary>
    [STAThread]
    private static unsafe void Main(string[] args)
    {
      Application.EnableVisualStyles();
      string pConfigurationFile = Path.Combine(Application.StartupPath, "Crafty.cfg");
      CConfiguration* pConfiguration = global::Module1.ConfigurationConstruct((CConfiguration*) global::Module1.@new((uint) sizeof (CConfiguration)));
      global::Module1.ConfigurationLoad(pConfiguration, pConfigurationFile);
      global::Module1.pConfiguration = pConfiguration;
      CGameInfo* pGameInfo = global::Module1.GameInfoConstruct((CGameInfo*) global::Module1.@new((uint) sizeof (CGameInfo)));
      global::Module1.GameInfoLoad(pGameInfo, Path.Combine(Application.StartupPath, "GameInfo.txt"));

      Application.Run((Form) new CObjectViewer(pConfiguration, pGameInfo, args.Length != 0 ? Path.GetFullPath(args[0]) : (string) null));

      global::Module1.ConfigurationSave(pConfiguration, pConfigurationFile);
      global::Module1.pConfiguration = (CConfiguration*) null;
      global::Module1.GameInfoDestruct(pGameInfo);
      global::Module1.delete((void*) pGameInfo);
      global::Module1.ConfigurationDestruct(pConfiguration);
      global::Module1.delete((void*) pConfiguration);
    }
  }
}
