// Stand-in for the object viewer's 3D engine (COVEngine and its base CEngine), the renderer that
// 001_Crafty drives and that is not rebuilt here. It keeps the 200-byte state block the menus
// write, reads and holds the file it is handed (and an overlay until CloseOverlay drops it),
// exports the held object to a file as it is, puts its camera back on request, and paints by
// clearing the view in its clear colour, listing its state when Scene Info is on.
using System;
using System.Drawing;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Crafty.FileSystem;
using Crafty.Types;

namespace Crafty.Engine
{
	[StructLayout(LayoutKind.Explicit, Size = 56)]
	public unsafe struct CEngine
	{
		[FieldOffset(0)] public CFileSystem* pFileSystem;
		[FieldOffset(8)] public IntPtr hWnd;
		/// <summary>Byte 16: started on a window. Byte 17: the render loop runs.</summary>
		[FieldOffset(16)] public byte bStarted;
		[FieldOffset(17)] public byte bRunning;
		[FieldOffset(18)] public byte bFocus;
		[FieldOffset(20)] public int iClearColor;
		/// <summary>Camera position (x, y, z), then pitch and yaw.</summary>
		[FieldOffset(24)] public fixed float Camera[5];
	}

	/// <summary>
	/// The menus write their choices at the offsets CObjectViewer names: render modes at 56 and 60,
	/// overlays at 64 and 65, culling at 74 to 77, scene info at 96, sky to debug collision at 98
	/// to 105.
	/// </summary>
	[StructLayout(LayoutKind.Explicit, Size = 200)]
	public unsafe struct COVEngine
	{
		[FieldOffset(0)] public CEngine Engine;
		[FieldOffset(56)] public int iWorldRenderMode;
		[FieldOffset(60)] public int iModelRenderMode;
		[FieldOffset(112)] public CString ObjectFile;
		[FieldOffset(128)] public CString OverlayFile;
		[FieldOffset(144)] public byte* pObject;
		[FieldOffset(152)] public int iObjectSize;
		[FieldOffset(160)] public byte* pOverlay;
		[FieldOffset(168)] public int iOverlaySize;
	}
}

internal static unsafe partial class Module1
{
	private static readonly string[] RenderModes = { "Textured", "Solid", "X-Ray", "Wireframe", "Point" };

	/// <summary>
	/// Textured world and models, backface and frustum culling, sky, fog, models and lighting on.
	/// </summary>
	internal static Crafty.Engine.COVEngine* ConstructEngine(Crafty.Engine.COVEngine* self, CFileSystem* pFileSystem)
	{
		*self = default(Crafty.Engine.COVEngine);
		self->Engine.pFileSystem = pFileSystem;
		self->Engine.iClearColor = Color.FromArgb(64, 64, 64).ToArgb();
		ResetEngineCamera(self);
		byte* pState = (byte*)self;
		pState[74] = pState[75] = 1;
		pState[98] = pState[99] = pState[100] = pState[101] = 1;
		ConstructString(&self->ObjectFile, "");
		ConstructString(&self->OverlayFile, "");
		Crafty.CCraftyConsole.Print("Engine: constructed.");
		return self;
	}

	internal static void* DestroyEngine(Crafty.Engine.COVEngine* self, uint flags)
	{
		CloseOverlay(self);
		delete(self->pObject);
		DestroyString(&self->ObjectFile);
		DestroyString(&self->OverlayFile);
		Crafty.CCraftyConsole.Print("Engine: destroyed.");
		if ((flags & 1U) != 0U)
			delete(self);
		return self;
	}

	internal static void StartEngine(Crafty.Engine.CEngine* self, IntPtr hWnd)
	{
		self->hWnd = hWnd;
		self->bStarted = 1;
		self->bRunning = 1;
		Crafty.CCraftyConsole.Print("Engine: started.");
	}

	/// <summary>
	/// One pass of the render loop.
	/// </summary>
	internal static void RenderEngine(Crafty.Engine.CEngine* self)
	{
		PaintEngine(self);
	}

	internal static void PaintEngine(Crafty.Engine.CEngine* self)
	{
		Control view = Control.FromHandle(self->hWnd);
		if (view == null)
			return;
		using (Graphics graphics = view.CreateGraphics())
		{
			graphics.Clear(Color.FromArgb(self->iClearColor));
			byte* pState = (byte*)self;
			if (pState[96] == 0)
				return;
			Crafty.Engine.COVEngine* pEngine = (Crafty.Engine.COVEngine*)self;
			string info = "Object: " + GetString(&pEngine->ObjectFile) + " (" + pEngine->iObjectSize + " bytes)\n"
				+ "Overlay: " + GetString(&pEngine->OverlayFile) + "\n"
				+ "World: " + RenderModes[pEngine->iWorldRenderMode] + ", models: " + RenderModes[pEngine->iModelRenderMode] + "\n"
				+ "Camera: " + self->Camera[0] + ", " + self->Camera[1] + ", " + self->Camera[2];
			graphics.DrawString(info, view.Font, Brushes.White, 4, 4);
		}
	}

	internal static void ResizeEngine(Crafty.Engine.CEngine* self)
	{
		PaintEngine(self);
	}

	private static byte ReadEngineFile(CString* FileName, byte** ppData, int* piSize)
	{
		byte[] data;
		try
		{
			data = File.ReadAllBytes(GetString(FileName));
		}
		catch (Exception exception)
		{
			Crafty.CCraftyConsole.Print("Engine: cannot read " + GetString(FileName) + ": " + exception.Message);
			return 0;
		}
		delete(*ppData);
		*ppData = (byte*)@new((uint)Math.Max(data.Length, 1));
		Marshal.Copy(data, 0, (IntPtr)(*ppData), data.Length);
		*piSize = data.Length;
		return 1;
	}

	/// <summary>
	/// Reads the file and holds it as the object; a file that cannot be read changes nothing.
	/// </summary>
	internal static byte OpenEngineFile(Crafty.Engine.COVEngine* self, CString* FileName)
	{
		if (ReadEngineFile(FileName, &self->pObject, &self->iObjectSize) == 0)
			return 0;
		AssignString(&self->ObjectFile, GetString(FileName));
		Crafty.CCraftyConsole.Print("Engine: opened " + GetString(FileName) + ".");
		return 1;
	}

	internal static byte ExportEngineFile(Crafty.Engine.COVEngine* self, CString* FileName)
	{
		byte[] data = new byte[self->iObjectSize];
		Marshal.Copy((IntPtr)self->pObject, data, 0, data.Length);
		try
		{
			File.WriteAllBytes(GetString(FileName), data);
		}
		catch (Exception exception)
		{
			Crafty.CCraftyConsole.Print("Engine: cannot write " + GetString(FileName) + ": " + exception.Message);
			return 0;
		}
		Crafty.CCraftyConsole.Print("Engine: exported " + GetString(FileName) + ".");
		return 1;
	}

	internal static byte OpenOverlay(Crafty.Engine.COVEngine* self, CString* FileName)
	{
		if (ReadEngineFile(FileName, &self->pOverlay, &self->iOverlaySize) == 0)
			return 0;
		AssignString(&self->OverlayFile, GetString(FileName));
		Crafty.CCraftyConsole.Print("Engine: overlay " + GetString(FileName) + ".");
		return 1;
	}

	internal static void CloseOverlay(Crafty.Engine.COVEngine* self)
	{
		delete(self->pOverlay);
		self->pOverlay = null;
		self->iOverlaySize = 0;
		AssignString(&self->OverlayFile, "");
	}

	internal static void ResetEngineCamera(Crafty.Engine.COVEngine* self)
	{
		self->Engine.Camera[0] = 0f;
		self->Engine.Camera[1] = 0f;
		self->Engine.Camera[2] = 0f;
		self->Engine.Camera[3] = 0f;
		self->Engine.Camera[4] = 0f;
	}
}
