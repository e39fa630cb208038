/// <summary>
/// Stands in for the CAD host that loads this add-in: it starts the add-in as the host does,
/// through LanceApplication, which returns once the dialog is closed.
/// </summary>
internal static unsafe class ExempleHote
{
	[System.STAThread]
	private static void Main()
	{
		Sw_To_EvvotroApp App = new Sw_To_EvvotroApp();

		Module1.LanceApplication(&App);

		System.Console.WriteLine("LanceApplication returned.");
	}
}
