/*
 * Turns _ZipCallback notifications into events on a managed Zip object. Handlers read the int at
 * byte offset 8 of the callback block, resolve it through Zip.LookupZip and, if a Zip is found,
 * fire the matching event with newly built arguments. When no Zip is found, no event fires.
 * Handlers that take an out flag first set it to false when it is non-null, so the default answer
 * is to continue. They copy Abort or Exclude back only after the event returns. The Begin and End
 * handlers carry no data and return nothing.
 */
using System;
using Chilkat;

internal partial class Module1
{
	/// <summary>
	/// When pAbortFlag is null the event still fires, but the handler's Abort choice is dropped.
	/// </summary>
	internal unsafe static void OnWriteZipPercentDone(_ZipCallback* callback, int pctDone, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
		}
		WriteZipPercentDoneEventArgs writeZipPercentDoneEventArgs = new WriteZipPercentDoneEventArgs(pctDone);
		// The int at offset 8 is the lookup key; if no live Zip matches it, the event is skipped
		// and the flag stays false.
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireWriteZipPercentDone(zip, writeZipPercentDoneEventArgs);
			if (pAbortFlag != null && writeZipPercentDoneEventArgs.Abort)
			{
				*pAbortFlag = true;
			}
		}
	}

	/// <summary>
	/// Works like OnWriteZipPercentDone but for extraction; pctDone is passed unchanged to
	/// UnzipPercentDoneEventArgs.
	/// </summary>
	internal unsafe static void OnUnzipPercentDone(_ZipCallback* callback, int pctDone, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
		}
		UnzipPercentDoneEventArgs unzipPercentDoneEventArgs = new UnzipPercentDoneEventArgs(pctDone);
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireUnzipPercentDone(zip, unzipPercentDoneEventArgs);
			if (pAbortFlag != null && unzipPercentDoneEventArgs.Abort)
			{
				*pAbortFlag = true;
			}
		}
	}

	/// <summary>
	/// Unlike the other handlers, a null pAbortFlag here skips both the lookup and the event.
	/// </summary>
	internal unsafe static void OnAbortCheck(_ZipCallback* callback, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
			// The arguments are created only after a Zip is found, so abortCheckEventArgs stays
			// null otherwise.
			AbortCheckEventArgs abortCheckEventArgs = null;
			Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
			if (zip != null)
			{
				abortCheckEventArgs = new AbortCheckEventArgs();
				zip.FireAbortCheck(zip, abortCheckEventArgs);
				if (abortCheckEventArgs.Abort)
				{
					*pAbortFlag = true;
				}
			}
		}
	}

	/// <summary>
	/// Exclude, not Abort, is copied out, and it goes through pExcludeFlag.
	/// </summary>
	internal unsafe static void OnToBeAdded(_ZipCallback* callback, sbyte* pFileName, uint fileSize, bool* pExcludeFlag)
	{
		if (pExcludeFlag != null)
		{
			*pExcludeFlag = false;
		}
		// The arguments are built from the raw file-name pointer before the lookup, so they exist
		// even when no Zip is found.
		ToBeAddedEventArgs toBeAddedEventArgs = new ToBeAddedEventArgs(pFileName, fileSize);
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireToBeAdded(zip, toBeAddedEventArgs);
			if (pExcludeFlag != null && toBeAddedEventArgs.Exclude)
			{
				*pExcludeFlag = true;
			}
		}
	}

	internal unsafe static void OnFileAdded(_ZipCallback* callback, sbyte* pFileName, uint fileSize, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
		}
		FileAddedEventArgs fileAddedEventArgs = new FileAddedEventArgs(pFileName, fileSize);
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireFileAdded(zip, fileAddedEventArgs);
			if (pAbortFlag != null && fileAddedEventArgs.Abort)
			{
				*pAbortFlag = true;
			}
		}
	}

	/// <summary>
	/// Here the Exclude property of the arguments is what gets written to pAbortFlag.
	/// </summary>
	internal unsafe static void OnToBeZipped(_ZipCallback* callback, sbyte* pFileName, uint fileSize, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
		}
		ToBeZippedEventArgs toBeZippedEventArgs = new ToBeZippedEventArgs(pFileName, fileSize);
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireToBeZipped(zip, toBeZippedEventArgs);
			if (pAbortFlag != null && toBeZippedEventArgs.Exclude)
			{
				*pAbortFlag = true;
			}
		}
	}

	/// <summary>
	/// The sizes arrive as fileSize and then compressedSize; the two unzip handlers below take them
	/// in the opposite order.
	/// </summary>
	internal unsafe static void OnFileZipped(_ZipCallback* callback, sbyte* pFileName, uint fileSize, uint compressedSize, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
		}
		FileZippedEventArgs fileZippedEventArgs = new FileZippedEventArgs(pFileName, fileSize, compressedSize);
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireFileZipped(zip, fileZippedEventArgs);
			if (pAbortFlag != null && fileZippedEventArgs.Abort)
			{
				*pAbortFlag = true;
			}
		}
	}

	/// <summary>
	/// As in OnToBeZipped, Exclude is reported through the parameter named pAbortFlag.
	/// </summary>
	internal unsafe static void OnToBeUnzipped(_ZipCallback* callback, sbyte* pFileName, uint compressedSize, uint fileSize, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
		}
		ToBeUnzippedEventArgs toBeUnzippedEventArgs = new ToBeUnzippedEventArgs(pFileName, compressedSize, fileSize);
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireToBeUnzipped(zip, toBeUnzippedEventArgs);
			if (pAbortFlag != null && toBeUnzippedEventArgs.Exclude)
			{
				*pAbortFlag = true;
			}
		}
	}

	/// <summary>
	/// Reports Abort, not Exclude, once the file is done; a true Abort is the only way this method
	/// sets the flag.
	/// </summary>
	internal unsafe static void OnFileUnzipped(_ZipCallback* callback, sbyte* pFileName, uint compressedSize, uint fileSize, bool* pAbortFlag)
	{
		if (pAbortFlag != null)
		{
			*pAbortFlag = false;
		}
		FileUnzippedEventArgs fileUnzippedEventArgs = new FileUnzippedEventArgs(pFileName, compressedSize, fileSize);
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireFileUnzipped(zip, fileUnzippedEventArgs);
			if (pAbortFlag != null && fileUnzippedEventArgs.Abort)
			{
				*pAbortFlag = true;
			}
		}
	}

	/// <summary>
	/// Uses plain EventArgs, so handlers receive no data and cannot signal anything back.
	/// </summary>
	internal unsafe static void OnAddFilesBegin(_ZipCallback* callback)
	{
		EventArgs eventArgs = new EventArgs();
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireAddFilesBegin(zip, eventArgs);
		}
	}

	internal unsafe static void OnAddFilesEnd(_ZipCallback* callback)
	{
		EventArgs eventArgs = new EventArgs();
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireAddFilesEnd(zip, eventArgs);
		}
	}

	internal unsafe static void OnWriteZipBegin(_ZipCallback* callback)
	{
		EventArgs eventArgs = new EventArgs();
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireWriteZipBegin(zip, eventArgs);
		}
	}

	/// <summary>
	/// The End handlers match their Begin counterparts and differ only in which Fire method they
	/// call.
	/// </summary>
	internal unsafe static void OnWriteZipEnd(_ZipCallback* callback)
	{
		EventArgs eventArgs = new EventArgs();
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireWriteZipEnd(zip, eventArgs);
		}
	}

	internal unsafe static void OnUnzipBegin(_ZipCallback* callback)
	{
		EventArgs eventArgs = new EventArgs();
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireUnzipBegin(zip, eventArgs);
		}
	}

	internal unsafe static void OnUnzipEnd(_ZipCallback* callback)
	{
		EventArgs eventArgs = new EventArgs();
		Zip zip = Zip.LookupZip(*(int*)((byte*)callback + 8));
		if (zip != null)
		{
			zip.FireUnzipEnd(zip, eventArgs);
		}
	}
}
