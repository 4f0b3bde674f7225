/*
 * Windows message codes for key and extra-button events, plus button values.
 */
namespace Nova.WinForms.MessageFilter
{
	public enum WindowsMessage
	{
		WmKeydown = 0x0100,
		WmKeyup = 0x0101,

		WmXButtondown = 0x0020B
	}

	public enum MouseButton
	{
		Back = 0x20,
		Forward = 0x40
	}
}
