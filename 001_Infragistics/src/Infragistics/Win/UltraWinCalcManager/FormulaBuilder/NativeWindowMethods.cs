using System;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Text;

namespace Infragistics.Win.UltraWinCalcManager.FormulaBuilder
{
	[ ComVisibleAttribute( false), SuppressUnmanagedCodeSecurityAttribute()]
	internal class NativeWindowMethods
	{		
		/// <summary>
		/// Rich edit messages are offsets from WM_USER. For example, EM_GETTEXTLENGTHEX is 0x400 +
		/// 95 = 0x45F.
		/// </summary>
		private const int WM_USER = 0x400;

		// Rich Edit message claculating text length
	    private const int EM_GETTEXTEX = (WM_USER + 94);
	    private const int EM_GETTEXTLENGTHEX = (WM_USER + 95);

		// Rich Edit Text flag
		//
		private const int GT_DEFAULT =	0;
		private const int GT_USECRLF =	1;
		private const int GT_SELECTION = 2;

		// Rich Edit Text Length flag
		//
		private const int GTL_DEFAULT	    = 0;    // do the default (return # of chars)
		private const int GTL_USECRLF	    = 1;    // compute answer using CRLFs for paragraphs
		private const int GTL_PRECISE	    = 2;    // compute a precise answer
		private const int GTL_CLOSE		    = 4;    // fast computation of a "close" answer
		private const int GTL_NUMCHARS	    = 8;    // return the number of characters
		private const int GTL_NUMBYTES	    = 16;   // return the number of _bytes_


		// Winusercp codepage
		//
		private const int CP_ACP			= 0;
		private const int CP_WINUNICODE     = 1200;
		private const int E_INVALIDARG      = unchecked((int)0x80070057);

		[DllImport("user32", EntryPoint="SendMessage")]
		private static extern int SendMessage(IntPtr hwnd, int wMsg, ref GETTEXTLENGTHEX wParam, int lParam);

		[DllImport("user32", EntryPoint="SendMessage", CharSet=CharSet.Auto)]
	    private static extern int SendMessage(IntPtr hwnd, int wMsg, ref GETTEXTEX wParam, StringBuilder lParam);

		/// <summary>
		/// Reads the text through EM_GETTEXTEX when the handle exists. It falls back to the Text
		/// property when there is no handle or the unmanaged code permission is refused. It can
		/// return null if the length message reports E_INVALIDARG.
		/// </summary>
		internal static string  GetText ( RichTextBox rtf)
		{
			if (rtf == null)
				return null;

			// If the handle is created we need to calculate the text length
			// using rich edit messages because the control
			//
			if (rtf.IsHandleCreated)
			{
				try 
				{
					// need to assert security since we're calling external code
					//
					SecurityPermission securityPermission = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
					// Assert lets callers without unmanaged code permission reach SendMessage. The
					// caller of this assembly still needs the permission itself, or Assert throws
					// SecurityException, which is caught below.
					securityPermission.Assert();
	
					// Get the text using the EM_GETTEXT and EM_GETTEXTLENGTH messages
					return GetTextUnsafe(rtf);
				}
				catch (SecurityException)
				{
					// do nothing, since we don't have permission to execute external code
					//
				}
			}

			// return the value of the text property
			//
			return rtf.Text;
		}

	    /// <summary>
	    /// Returns -1 for a null control. Otherwise it prefers the rich edit count, because
	    /// TextLength depends on the control's Unicode mode.
	    /// </summary>
	    internal static int GetTextLength ( RichTextBox rtf) 
	    {
			if ( rtf == null)
				return -1;
			
			// If the handle is created we need to calculate the text length
			// using rich edit messages because the rich edit control
			// sets it's need for Unicode based on the selected font so it probably
			// hasn't been set if we are calling this method
			//
			if (rtf.IsHandleCreated)
			{
				try 
				{
					// need to assert security since we're calling external code
					//
					SecurityPermission securityPermission = new SecurityPermission(SecurityPermissionFlag.UnmanagedCode);
					securityPermission.Assert();
		    
					// Get the length using the EM_GETTEXTLENGTHEX message
					return GetTextLengthUnsafe(rtf);
				}
				catch (SecurityException)
				{
					// do nothing, since we don't have permission to execute external code
					// below we will return the TextBoxBase.TextLength property which
					// is the next best thing for estimating the text length
					//
				}
			}

		    // TextBoxBase internally will use WM_GETTEXTLENGTH which will return the
		    // number of characters.  Since we prefix the string with an identifier
		    // and postfix it with the isAppliesTo string we can't use this value as
		    // an upper bound and multiple by 2
		    //
			return rtf.TextLength;
	    }

		//get length
	    private static int GetTextLengthUnsafe( RichTextBox rtf) 
	    {
			GETTEXTLENGTHEX msg = new GETTEXTLENGTHEX();
			// GTL_DEFAULT returns a character count in the given code page, not bytes.
			msg.flags = GTL_DEFAULT;
			// if we're not on win98 below send WM_GETTEXT + unicode
			//
			if (Marshal.SystemDefaultCharSize == 1)
				msg.codepage = CP_ACP;
			else
				msg.codepage = CP_WINUNICODE;

			return SendMessage(rtf.Handle, EM_GETTEXTLENGTHEX, ref msg, 0);
	    }

		//get text
		private static string GetTextUnsafe( RichTextBox rtf) 
	    {
			int length = GetTextLengthUnsafe(rtf);

			// it may be the case that the EM_GETTEXTLENGTHEX message
			// isn't supported by a particular version of riched
			//
			if (length == E_INVALIDARG)
				return null;

			// added one space since we'll need a character to accept null termination
			length++;     
			StringBuilder buffer = new StringBuilder(length);

			GETTEXTEX structure = new GETTEXTEX();
			// cb is in bytes, so the character count is scaled by the platform char size to match
			// the code page chosen below.
			structure.cb = length * Marshal.SystemDefaultCharSize;
			structure.flags = GT_DEFAULT;
			// if we're not on win98 below send WM_GETTEXT + unicode
			//
			if (Marshal.SystemDefaultCharSize == 1)
				structure.codepage = CP_ACP;
			else
				structure.codepage = CP_WINUNICODE;

			// documentation states these need to be zero
			structure.lpDefaultChar = IntPtr.Zero;
			structure.lpUsedDefChar = IntPtr.Zero;

			// The count of characters written is ignored. The string is taken from the builder up
			// to the null terminator.
			SendMessage(rtf.Handle, EM_GETTEXTEX, ref structure, buffer);

			return buffer.ToString();
	    }

		
		/// <summary>
		/// Field order and types must match the native GETTEXTLENGTHEX layout, because the struct
		/// is passed by reference to SendMessage.
		/// </summary>
		private struct GETTEXTLENGTHEX {
			public int flags;
			public int codepage;
		}

		/// <summary>
		/// Field order must match the native GETTEXTEX layout. The IntPtr fields keep the struct
		/// correctly sized on both 32-bit and 64-bit.
		/// </summary>
		private struct GETTEXTEX {	
			public int cb;
			public int flags;
			public int codepage;
			public IntPtr lpDefaultChar;
			public IntPtr lpUsedDefChar;
		}

		
	}
}
