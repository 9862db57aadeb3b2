namespace App.Commands
{
	/// <summary>
	/// The command that a CommandEventArgs carries.
	/// </summary>
	internal class AppCommand
	{
	}
}
