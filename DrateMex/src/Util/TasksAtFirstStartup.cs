/*
 * Adds to the shared first-startup tasks: after the base tasks run, all customers are read in
 * again through Kundenverwaltung, but only when the startup settings report a first application
 * start.
 */
using Common_Base.Config;
using Common_Base.Config.Entities.Interfaces;
using Common_Core.Model.Kundendaten;

namespace DrateMex.Util {
    public class TasksAtFirstStartup : Common_UI.Util.TasksAtFirstStartup {
        public override void doTasksAtFirstStartup() {
            base.doTasksAtFirstStartup();
            IStartupSettings iss = ConfigManager.getInstance().getStartupSettings();
            if (iss.isFirstApplicationStartup()) {
                Kundenverwaltung instance = Kundenverwaltung.getInstance();
                Kundenverwaltung.alleKundenNeuEinlesen(true, true);
            }
        }
    }
}
