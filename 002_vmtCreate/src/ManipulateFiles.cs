/*
 * Holds public working state for splitting and rebuilding file paths: string, array and counter
 * fields that start empty, zero or null, plus a character delimiter set.
 */
using System;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Xml.Serialization;


public class ManipulateFiles
{
    public string strDelim;

    public string[] files;

    public string[] splitFile;

    public string ext;

    public string recombine;

    public string source;

    public string destination;

    public string sourceFilePath;

    public string destinationFilePath;

    public int compare; // Int32

    public int intName; // Int32

    public int intExt; // Int32

    public int fiLen; // Int32

    public int splitLen; // Int32

    public char[] delimiter;

    public ManipulateFiles()
    {
        // The three delimiters are backslash, colon and period.
        this.strDelim = "\\:.";
        // Both arrays start null, so they must be assigned before indexing or reading their
        // length.
        this.files = null;
        this.splitFile = null;
        this.ext = "";
        this.recombine = "";
        this.source = "";
        this.destination = "";
        this.sourceFilePath = "";
        this.destinationFilePath = "";
        this.compare = 0;
        this.intName = 0;
        this.intExt = 0;
        this.fiLen = 0;
        this.splitLen = 0;
        // The delimiter array is copied from strDelim only here, so later changes to strDelim
        // leave it unchanged.
        this.delimiter = this.strDelim.ToCharArray();
    }
}
