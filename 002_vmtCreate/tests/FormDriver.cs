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

	/// <summary>Runs the action, closing each modal window it opens; returns their captions.</summary>
	public static string Answer(Action action)
	{
		string captions = "";
		Timer timer = new Timer { Interval = 50 };
		timer.Tick += delegate
		{
			foreach (Form open in Application.OpenForms)
				if (open.Modal) { captions += open.Text + ";"; open.Close(); break; }
		};
		timer.Start();
		try { action(); } finally { timer.Stop(); }
		return captions;
	}

	public static string TempFolder()
	{
		string folder = Path.Combine(Path.GetTempPath(), "vmtCreate-" + Guid.NewGuid().ToString("N"));
		Directory.CreateDirectory(folder);
		return folder;
	}
}
