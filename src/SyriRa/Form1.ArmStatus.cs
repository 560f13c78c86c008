/*
 * Maps the alarm panel's arm-status string onto the colour, captions and enabled state of the
 * arming buttons, redraws all zones, and disposes the form. The updateArmStatus method reads the
 * shared armStatus field, so it must be called after that field changes. It also sets hasToDisarm
 * for other code to read.
 */
using System.Drawing;
using System.Windows.Forms;

namespace SyriRa
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// Every branch writes the same set of button properties plus hasToDisarm, so no value from
        /// the previous state survives a change.
        /// </summary>
        private void updateArmStatus()
        {
            switch (armStatus)
            {
                // Only READY enables the stay and night buttons as well as the main arm button.
                case "READY":
                    buttonArmStatus.BackColor = Color.GreenYellow;
                    buttonArmStatus.Text = "Lista";
                    buttonArmDarm.Text = "Ausente";
                    buttonArmDarm.Enabled = true;
                    buttonPres.Enabled = true;
                    buttonNight.Enabled = true;
                    hasToDisarm = false;
                    break;
                // While zones are not ready, all three arming buttons are disabled and the main
                // button still reads "Ausente".
                case "NOT-READY":
                    buttonArmStatus.BackColor = Color.LightGray;
                    buttonArmStatus.Text = "Zonas ?";
                    buttonArmDarm.Text = "Ausente";
                    buttonArmDarm.Enabled = false;
                    buttonPres.Enabled = false;
                    buttonNight.Enabled = false;
                    hasToDisarm = false;
                    break;
                // Both stay variants share one branch, so they look the same on screen; only the
                // disarm button stays enabled.
                case "ARM-STAY":
                case "ARM-STAY-NDLY":
                    buttonArmStatus.BackColor = Color.Red;
                    buttonArmStatus.Text = "Presente";
                    buttonArmDarm.Text = "Desarmar";
                    buttonArmDarm.Enabled = true;
                    buttonPres.Enabled = false;
                    buttonNight.Enabled = false;
                    hasToDisarm = true;
                    break;
                case "ARM-AWAY":
                case "ARM-AWAY-NDLY":
                    buttonArmStatus.BackColor = Color.Red;
                    buttonArmStatus.Text = "Ausente";
                    buttonArmDarm.Text = "Desarmar";
                    buttonArmDarm.Enabled = true;
                    buttonPres.Enabled = false;
                    buttonNight.Enabled = false;
                    hasToDisarm = true;
                    break;
                case "ARM-NIGHT":
                    buttonArmStatus.BackColor = Color.Red;
                    buttonArmStatus.Text = "Noche";
                    buttonArmDarm.Text = "Desarmar";
                    buttonArmDarm.Enabled = true;
                    buttonPres.Enabled = false;
                    buttonNight.Enabled = false;
                    hasToDisarm = true;
                    break;
                // Any unrecognized value, including null, lands here: all buttons are disabled,
                // yet hasToDisarm is set to true.
                default:
                    buttonArmStatus.BackColor = Color.DarkGray;
                    buttonArmStatus.Text = "";
                    buttonArmDarm.Text = "Ausente";
                    buttonArmDarm.Enabled = false;
                    buttonPres.Enabled = false;
                    buttonNight.Enabled = false;
                    hasToDisarm = true;
                    break;
            }
        }

        private void updateAllZones()
        {
            // Zones are numbered 1 through 32 inclusive, and each one is refreshed with a second
            // argument of true.
            for (int i = 1; i <= 32; i++)
                updateZone(i, true);
        }

        /// <summary>
        /// Liberar los recursos que se estén utilizando.
        /// </summary>
        /// <param name="disposing">true si los recursos administrados se deben desechar; false en caso contrario.</param>
        protected override void Dispose(bool disposing)
        {
            // The components field is null when the designer created no components.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            // The base call runs for both disposing values.
            base.Dispose(disposing);
        }
    }
}
