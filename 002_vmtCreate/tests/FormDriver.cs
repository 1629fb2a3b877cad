using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;

// Drives a form's private controls and handlers the way its events would, and answers the
// message boxes they show.
class FormDriver : IDisposable
{
	public readonly Form Form;

	public FormDriver(Form form) { Form = form; }

	public void Dispose() => Form.Dispose();

	public T Get<T>(string name) =>
		(T)Form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(Form);

	public void Set(string name, object value) =>
		Form.GetType().GetField(name, BindingFlags.Instance | BindingFlags.NonPublic).SetValue(Form, value);

	public object Call(string name, params object[] args) =>
		Form.GetType().GetMethod(name, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Static).Invoke(Form, args);

	public void Click(string handler) => Call(handler, Form, EventArgs.Empty);

	/// <summary>
	/// Runs the action, answering the topmost modal window it opens with the reply (closing it if
	/// none) at each tick; returns their captions.
	/// </summary>
	public static string Answer(Action action, Action<Form> reply = null)
	{
		string captions = "";
		Timer timer = new Timer { Interval = 50 };
		timer.Tick += delegate
		{
			Form top = null;
			foreach (Form open in Application.OpenForms)
				if (open.Modal && open.Visible) top = open;
			if (top == null) return;
			captions += top.Text + ";";
			(reply ?? (form => form.Close()))(top);
		};
		timer.Start();
		try { action(); } finally { timer.Stop(); }
		return captions;
	}

	/// <summary>A reply that types the file name into Mono's file dialog and presses Open or Save.</summary>
	public static Action<Form> FileName(FileDialog dialog, string file) => delegate
	{
		((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(dialog)).Text = file;
		((Button)typeof(FileDialog).GetField("openSaveButton", BindingFlags.Instance | BindingFlags.NonPublic).GetValue(dialog)).PerformClick();
	};

	public static string TempFolder()
	{
		string folder = Path.Combine(Path.GetTempPath(), "vmtCreate-" + Guid.NewGuid().ToString("N"));
		Directory.CreateDirectory(folder);
		return folder;
	}
}
