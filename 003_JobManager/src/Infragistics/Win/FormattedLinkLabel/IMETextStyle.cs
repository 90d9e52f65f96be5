/*
 * Internal enum of three text styles: normal, IME converted, IME unconverted.
 */
namespace Infragistics.Win.FormattedLinkLabel
{
	internal enum IMETextStyle
	{
		Normal,
		IMEConverted,
		IMENotConverted
	}
}
