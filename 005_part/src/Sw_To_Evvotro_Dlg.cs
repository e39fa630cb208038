using System.Windows.Forms;

namespace sw_to_evvotro
{
	/// <summary>
	/// The add-in's dialog, which LanceApplication runs. The first commit holds nothing of its
	/// content, so this is its plainest working form: a window with a caption that opens and closes.
	/// </summary>
	internal class Sw_To_Evvotro_Dlg : Form
	{
		public Sw_To_Evvotro_Dlg()
		{
			Text = "Sw_To_Evvotro";
		}
	}
}
