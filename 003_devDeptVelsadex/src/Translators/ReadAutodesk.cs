using System;
using System.Collections.Generic;
using System.ComponentModel;
using devDept.Velsadex.Entities;
using devDept.Geometry;
using System.IO;
using System.Diagnostics;
using devDept.Graphics;
using Teigha.DatabaseServices;
using System.Linq;
using System.Reflection;
using devDept.Diagnostic;
using WriteAutodesk = devDept.Velsadex.Translators.WriteAutodesk;
using Entity = devDept.Velsadex.Entities.Entity;
using BlockReference = devDept.Velsadex.Entities.BlockReference;

namespace devDept.Velsadex.Translators
{
	/// <summary>
	/// Imports Autodesk DWG files.  
	/// </summary>
	/// <example>
	/// Reads from a DWG file.
	/// <code lang="C#" source="..\Examples\ImportExport.cs" region="Reading and writing DWG" title="[C#] Reading and Converting DWG" />
	/// <code lang="VB.NET" source="..\Examples\ImportExport.vb" region="Reading and writing DWG" title="[VB.NET] Reading and Converting DWG" />
	/// 
	/// Imports a DWG file with an editor.
	/// <code lang="C#" source="..\Examples\CompositesDesigner.cs" region="DwgEditor" title="[C#] DwgEditor class" />
	/// <code lang="VB.NET" source="..\Examples\CompositesDesigner.vb" region="DwgEditor" title="[VB.NET] DwgEditor class" />
	/// Reads a DWG file from a generic stream (in this example a memory stream).
	/// <code lang="C#" source="..\Examples\ImportExport.cs" region="Generic Stream with DWG" title="[C#] Generic Stream with DWG" />
	/// <code lang="VB.NET" source="..\Examples\ImportExport.vb" region="Generic Stream with DWG" title="[VB.NET] Generic Stream with DWG" />
	/// <seealso cref="WriteAutodesk"/>
	/// </example>
	public partial class ReadAutodesk : ReadFileAsyncWithBlocksAndLayers
	{
		private Dictionary<string, TextStyle> textStyleCache;
		private Dictionary<string, LinePattern> lineTypeCache;
		private BlockReference[] failedBlockReferences;
		private Point3D minCorner;
		private Point3D maxCorner;
		private List<string> layerFilter;
		private bool fixErrorsFlag;
		private string passwordText;
		private bool skipExternalRefsFlag;
		private WriteAutodesk.versionType originalVersionValue;
		private static LeakDetector sharedInstance;
		private attributeReferenceVisibilityType visibilityModeValue;
		private List<string> pendingFileNames;
		private StreamWriter debugWriter;
		private CameraState savedView;
		private bool cancelledFlag;
		private List<string> loadedFileNames;
		private bool explodeDimensionsFlag;

		private bool simplifyFlag = true;
		private bool skipLayoutsFlag = true;
		private bool skipOleObjectsFlag = true;
		private bool skipHatchesFlag = true;
		private bool skipProxiesFlag = true;

		private Dictionary<string, Entity[]> layoutTable = new Dictionary<string, Entity[]>(); // Dictionary<LayoutName,EntitiesArray>

		private Point3D basePointValue = Point3D.Origin;

		private List<string> searchFolders = new List<string>();

		/// <summary>
		/// Reads DWG file from the path specified.
		/// </summary>
		/// <param name="fileName">Path to the DWG file.</param>
		/// <param name="password">DWG file could be password protected. If not specify a dialog asking the password will be shown.</param>
		/// <param name="fixErrors">Sets if try to fix corrupted file or not.</param>
		/// <param name="skipHatches">Sets if Hatches with gradient, image or Associative are skipped.</param>
		/// <param name="skipProxies">Sets if ProxyGraphicsEntity are skipped.</param>
		public ReadAutodesk( string fileName, string password = null, bool fixErrors = false, bool skipHatches = true, bool skipProxies = true ) : base( fileName )
		{
			SkipHatches = skipHatches;
			SkipProxies = skipProxies;

			Initialize( password, fixErrors );
			// Only the file name, without its folder, is recorded.
			loadedFileNames.Add( System.IO.Path.GetFileName( fileName ) );
		}

		/// <summary>
		/// Reads Autodesk DWG Files from a generic Stream.
		/// </summary>
		/// <param name="stream">Stream from which the CAD file will be read.</param>
		/// <param name="password">DWG file could be password protected. If not specify a dialog asking the password will be shown.</param>
		/// <param name="fixErrors">Sets if try to fix corrupted file or not.</param>
		/// <param name="skipHatches">Sets if Hatches with gradient, image or Associative are skipped.</param>
		/// <param name="skipProxies">Sets if ProxyGraphicsEntity are skipped.</param>
		public ReadAutodesk( Stream stream, string password = null, bool fixErrors = false, bool skipHatches = true, bool skipProxies = true ) : base(stream)
		{
			SkipHatches = skipHatches;
			SkipProxies = skipProxies;

			Initialize( password, fixErrors );
		}

		private static object sharedLock = new object();

		private static bool sharedCreated = false;

		/// <summary>
		/// Gets the unit types supported by this translator.
		/// </summary>
		public override supportedLinearUnitsType SupportedLinearUnitsType { get { return supportedLinearUnitsType.All; } }

		/// <summary>
		///  Text Styles
		/// </summary>
		public Dictionary<string, TextStyle> TextStyles { get { return textStyleCache; } }

		/// <summary>
		/// Line Pattern
		/// </summary>
		public Dictionary<string, LinePattern> LineTypes { get { return lineTypeCache; } }

		/// <summary>
		/// List of layers to load.
		/// </summary>
		public List<string> LayersToLoad
		{
			get { return layerFilter; }
			set { layerFilter = value; }
		}

		/// <summary>
		/// Set to true if you want to simplify block reference with scaling (allow you to avoid complex image block warp).
		/// Default is true.
		/// </summary>
		public bool Simplify
		{
			get { return simplifyFlag; }
			set { simplifyFlag = value; }
		}

		/// <summary>
		/// Set to true if you want to skip Layouts.
		/// Default is true.
		/// </summary>
		public bool SkipLayouts
		{
			get { return skipLayoutsFlag; }
			set { skipLayoutsFlag = value; }
		}

		/// <summary>
		/// Set to true if you want to skip OleObjects.
		/// Default is true.
		/// </summary>
		public bool SkipOleObjects
		{
			get { return skipOleObjectsFlag; }
			set { skipOleObjectsFlag = value; }
		}

		/// <summary>
		/// Set to true if you want to skip Hatches with gradient, image or Associative.
		/// Default is true.
		/// </summary>
		public bool SkipHatches
		{
			get { return skipHatchesFlag; }
			set { skipHatchesFlag = value; }
		}

		/// <summary>
		/// Set to true if you want to skip ProxyGraphicsEntity.
		/// Default is true.
		/// </summary>
		public bool SkipProxies
		{
			get { return skipProxiesFlag; }
			set { skipProxiesFlag = value; }
		}

		/// <summary>
		/// Set to true to call Database. Audit(ADCollection. AuditInfo) with FixErrors = true before read DwgFile. 
		/// </summary>
		public bool FixErrors { get { return fixErrorsFlag; } set { fixErrorsFlag = value; } }

		/// <summary>
		/// Sets a password for the DWG file.
		/// </summary>
		public string Password { get { return passwordText; } set { passwordText = value; } }

		/// <summary>
		/// Set to true to skip external references.
		/// </summary>
		public bool SkipExternalReferences { get { return skipExternalRefsFlag; } set { skipExternalRefsFlag = value; } }
					
		/// <summary>
		/// Gets the entities collection for the files where multi Layouts are present.
		/// </summary>
		public Dictionary<string, Entity[]> Layouts { get { return layoutTable; } }


		/// <summary>
		/// Gets the DXF file version of the last imported file.
		/// </summary>
		public WriteAutodesk.versionType OriginalFileVersion { get { return originalVersionValue; } }

		/// <summary>
		/// Shared init code.
		/// </summary>
		/// <param name="fixErrors">Sets if try to fix corrupted file or not.</param>
		void Initialize( string password, bool fixErrors )
		{
			this.passwordText = password;
			this.fixErrorsFlag = fixErrors;

			// The instance is created only for its constructor's side effect; the object itself is
			// discarded.
			new CopyModules.ModuleCopier();

			loadedFileNames = new List<string>();
		}

		/// <summary>
		/// Blocks found in main drawing which could not be loaded for some reason. This should normally be empty.
		/// </summary>
		public BlockReference[] FailedToLoad { get { return failedBlockReferences; } }

		/// <summary>
		/// Gets the min point for objects' ExtMin. This member will allow you to use the overload of zoomFit, zoomWindow ecc.. with only one layout.
		/// </summary>
		public Point3D Min { get { return minCorner; } }
		
		/// <summary>
		/// Gets the max point for objects' ExtMax. This member will allow you to use the overload of zoomFit, zoomWindow ecc.. with only one layout.
		/// </summary>
		public Point3D Max { get { return maxCorner; } }
		
		/// <summary>
		/// This method needs to be implemented by the inherited class to carry out the file reading operation from within the <see cref="ReadFile.ReadFileWorker"/>.
		/// </summary>
		/// <param name="worker">An instance of the BackgroundWorker class that will be reporting the progress.</param>
		/// <param name="doWorkEventArgs">The DoWorkEventArgs object that was passed to the ReadFileWorker event handler ReadFile_DoWork(object, DoWorkEventArgs)</param>
		protected override void DoWork( BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs )
		{
			UtilityEx.IsDefinedAtRuntime();

			// The cancel flag is reset for each run, so a previously cancelled instance can read
			// again.
			cancelledFlag = false;

			Entity[] tmp;
			linearUnitsType units;

			ReadInCurrentDirectory( out tmp, out units, out failedBlockReferences, out minCorner, out maxCorner, worker, doWorkEventArgs);

			Units = units;
			Entities = tmp;
		}

		protected override void FillLayersInternal( Dictionary<int, int> mapping )
		{
			base.FillLayersInternal( mapping );

			// Every entity's LayerIndex in every layout must be a key in mapping, or the indexer
			// throws KeyNotFoundException.
			if (mapping.Count > 0 )
			{
				foreach ( KeyValuePair<string, Entity[]> layout in Layouts )
					foreach ( Entity e in layout.Value )
						e.LayerIndex = mapping[ e.LayerIndex ];  // entities
			}
		}

		#region AddToScene

		/// <summary>
		/// Updates <see cref="ViewportLayout.TextStyles"/> and <see cref="ViewportLayout.LineTypes"/> so they contain also the elements defined in DWG file.
		/// </summary>
		/// <param name="viewportLayout"></param>
		/// <param name="blockName"></param>
		/// <param name="layerIndex"></param>
		public override void AddToSceneAsSingleObject( ViewportLayout viewportLayout, string blockName, int layerIndex )
		{
			FillTextStyles( viewportLayout );
			FillLineTypes(  viewportLayout );

			base.AddToSceneAsSingleObject( viewportLayout, blockName, layerIndex );
		}

		/// <summary>
		/// Updates <see cref="ViewportLayout.TextStyles"/> and <see cref="ViewportLayout.LineTypes"/> so they contain also the elements defined in DWG file.
		/// </summary>
		/// <param name="viewportLayout"></param>
		/// <param name="blockName"></param>
		/// <param name="layerIndex"></param>
		/// <param name="color"></param>
		public override void AddToSceneAsSingleObject( ViewportLayout viewportLayout, string blockName, int layerIndex, System.Drawing.Color color )
		{
			FillTextStyles( viewportLayout );
			FillLineTypes( viewportLayout );

			base.AddToSceneAsSingleObject( viewportLayout, blockName, layerIndex, color );
		}

		/// <summary>
		/// Updates <see cref="ViewportLayout.TextStyles"/> and <see cref="ViewportLayout.LineTypes"/> so they contain also the elements defined in DWG file.
		/// </summary>
		public override void AddToScene( ViewportLayout viewportLayout, bool removeJittering = false, string blockName = null )
		{
			addToSceneInternalBeforeChecks( viewportLayout );

			base.AddToScene( viewportLayout, removeJittering, blockName );
		}

		void addToSceneInternalBeforeChecks( ViewportLayout viewportLayout )
		{
			// The visibility mode read from Attmode is copied to the viewport before entities are
			// added.
			viewportLayout.AttributeReferenceVisibilityMode = AttributeReferenceVisibilityMode;

			FillTextStyles( viewportLayout );
			FillLineTypes( viewportLayout );
		}

		/// <summary>
		/// Updates <see cref="ViewportLayout.TextStyles"/> and <see cref="ViewportLayout.LineTypes"/> so they contain also the elements defined in DWG file.
		/// </summary>
		public override void AddToScene( ViewportLayout viewportLayout, int layerIndex )
		{
			addToSceneInternalBeforeChecks( viewportLayout );

			base.AddToScene( viewportLayout, layerIndex );
		}

		/// <summary>
		/// Updates <see cref="ViewportLayout.TextStyles"/> and <see cref="ViewportLayout.LineTypes"/> so they contain also the elements defined in DWG file.
		/// </summary>
		public override void AddToScene( ViewportLayout viewportLayout, int layerIndex, System.Drawing.Color color )
		{
			addToSceneInternalBeforeChecks( viewportLayout );

			base.AddToScene( viewportLayout, layerIndex, color );
		}

		/// <summary>
		/// Updates <see cref="ViewportLayout.TextStyles"/> and <see cref="ViewportLayout.LineTypes"/> so they contain also the elements defined in DWG file.
		/// </summary>
		public override void AddToScene( ViewportLayout viewportLayout, string layerName )
		{
			addToSceneInternalBeforeChecks( viewportLayout );

			base.AddToScene( viewportLayout, layerName );
		}

		/// <summary>
		/// Load the <see cref="TextStyles"/> into the <paramref name="viewportLayout"/> collection.
		/// This is automatically executed by the AddToScene methods.
		/// </summary>
		public void FillTextStyles( ViewportLayout viewportLayout )
		{
			CopyMissingEntries( TextStyles, viewportLayout.TextStyles );
		}

		/// <summary>
		/// Load the <see cref="LineTypes"/> into the <paramref name="viewportLayout"/> collection.
		/// This is automatically executed by the AddToScene methods.
		/// </summary>
		public void FillLineTypes( ViewportLayout viewportLayout )
		{
			CopyMissingEntries( LineTypes, viewportLayout.LineTypes );
		}

		void CopyMissingEntries<T>( Dictionary<string, T> source, Dictionary<string, T> destination ) where T:class
		{
			// A null source, as before any read, copies nothing. Entries already in the
			// destination are kept, and source entries with the same name are ignored.
			if (source == null) return;

			foreach (KeyValuePair<string, T> k in source)
			{
				if (destination.ContainsKey(k.Key)) continue;
				destination.Add( k.Key, k.Value );
			}
		}

		#endregion

		void ReadInCurrentDirectory( out Entity[] entities, out linearUnitsType units, out BlockReference[] failedToLoad, out Point3D min, out Point3D max, BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			// The working directory is switched to the drawing's folder for the duration of the
			// read, and the previous one is put back afterwards. Relative paths the reader
			// resolves are therefore taken from the drawing's folder. For stream input the
			// directory is left unchanged.
			string currentDirectory = Directory.GetCurrentDirectory();
			if (!string.IsNullOrEmpty(base.Path))
				Directory.SetCurrentDirectory(base.Path);

			// ReadFromStream catches every exception itself, so the restore step below is reached
			// even when reading fails.
			ReadFromStream( base.Stream, out entities, out units, out failedToLoad, out min, out max, worker, doWorkEventArgs);

			if (!string.IsNullOrEmpty(base.Path))
				Directory.SetCurrentDirectory(currentDirectory);
		}

		protected virtual bool buildDefaultDrawing { get { return false; } }

		protected virtual bool noDocument { get { return false; } }

		/// <summary>
		/// Common code shared between synchronous and asynchronous ReadFile.
		/// </summary>
		/// <param name="stream"></param>
		/// <param name="units"></param>
		/// <param name="failedToLoad"></param>
		/// <param name="worker"></param>
		/// <param name="doWorkEventArgs"> <see cref="ReadFileAsync.ReadFileWorker"/></param>
		void ReadFromStream( Stream stream, out Entity[] entities, out linearUnitsType units, out BlockReference[] failedToLoad, out Point3D min, out Point3D max, BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			entities = null;

			// The extents start inverted (MaxValue for min, MinValue for max), so the first real
			// point sets both. If nothing is read they stay inverted, and callers should check for
			// this before zooming.
			min = Point3D.MaxValue;
			max = Point3D.MinValue;

			Result = false;

			try
			{
				UpdateProgress(0, 100, ReadingText, worker, false);

				EnsureSharedInstance();

				using (Database db = new Database(buildDefaultDrawing, noDocument))
				{
                    // An empty string, never null, is passed on. This also writes the empty value
                    // back into the Password property.
                    if (string.IsNullOrEmpty(Password))
                        Password = string.Empty;
				    ReadDwgFile(Password, db, stream);
					// Returns false only when the read was cancelled. Units become NoUnit and
					// Result stays false, so a cancelled read is reported the same way as a failed
					// one, with no exception.
					if (!ReadDatabase(out entities, out failedToLoad, ref min, ref max, worker, doWorkEventArgs, db))
					{
						units = linearUnitsType.NoUnit;
						return;
					}

					originalVersionValue = WriteAutodesk.ConvertBack( db.OriginalFileVersion );

					// For drawings of these versions, or with no known version, Insunits is not
					// used and the units are reported as NoUnit. Only later versions map
					// db.Insunits.
					if (originalVersionValue == WriteAutodesk.versionType.NoVersion || originalVersionValue == WriteAutodesk.versionType.Release13 || originalVersionValue == WriteAutodesk.versionType.Release14)
						units = linearUnitsType.NoUnit;
					else
						units = WriteAutodesk.ConvertBack(db.Insunits);
				}

				Result = true;
			}
			catch (System.Exception exept)
			{
				// entities may still be null here. Callers must handle a null Entities array when
				// Result is false.
				failedToLoad = new BlockReference[0];
				units = linearUnitsType.NoUnit;
				Result = false;
				errorLog.AppendLine(exept.Message);
				errorLog.AppendLine();
			}
			finally
			{
				// The source stream is closed on success, failure and cancel alike, so a
				// translator instance cannot read the same stream twice.
				CloseStream();
			}
		}

		internal static void ReleaseIfLoaded()
		{
			// sharedCreated is never reset. A second call is still harmless because
			// ReleaseSharedInstance checks for null.
			if (sharedCreated) ReleaseSharedInstance();
		}
		
		static void ReleaseSharedInstance()
		{
			if (sharedInstance != null)
			{
				sharedInstance.Dispose();
				sharedInstance = null;
			}
		}

		internal static void EnsureSharedInstance()
		{
			// The lock makes sure only one LeakDetector is ever created, even when several readers
			// start at once on worker threads.
			lock (sharedLock)
				if (sharedInstance == null)
				{
					sharedInstance = new LeakDetector();
					sharedCreated = true;

					// Exit may only be subscribed from the UI thread, so the subscription is
					// marshalled through the dispatcher. Without a WPF application nothing is
					// hooked, and the instance is only released through ReleaseIfLoaded.
					// The WPF calls are in their own methods, so that where WPF is absent, as on
					// Mono, loading it fails there and nothing is hooked, as without a WPF
					// application.
					try { HookApplicationExit(); }
					catch (FileNotFoundException) { }
				}
		}

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		private static void HookApplicationExit()
		{
			if (System.Windows.Application.Current != null)
				System.Windows.Application.Current.Dispatcher.Invoke( new Action(() => System.Windows.Application.Current.Exit += OnApplicationExit) );
		}

		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)]
		private static void UnhookApplicationExit()
		{
			if (System.Windows.Application.Current != null)
				System.Windows.Application.Current.Dispatcher.Invoke( new Action(() => System.Windows.Application.Current.Exit -= OnApplicationExit) );
		}

		/// <summary>
		/// Called when the WPF application exits. Cleans static instances and traces a message.
		/// </summary>
		public static void OnApplicationExit( object sender, EventArgs e )
		{
			// Unsubscribes first, so a later exit event cannot release the instance a second time.
			try { UnhookApplicationExit(); }
			catch (FileNotFoundException) { }

			ReleaseIfLoaded();

			Logger.Instance.Trace("Clean exit completed.");
		}

		internal virtual void ReadDwgFile( string password, Database db, Stream stream )
		{
			DwgStreamWrapper strm = new DwgStreamWrapper(stream);
			// FixErrors is applied during the low-level read as well. ReadDatabase may run a
			// second, separate audit afterwards.
			AuditInfo info = new AuditInfo();
			info.FixErrors = FixErrors;
			db.ReadDwgFile(strm.UnmanagedObject, false, password, info, false);
			// The audit info and the stream wrapper are disposed only after ReadDwgFile returns.
			// If it throws, they are left to the finalizer.
			info.Dispose();
			strm.Dispose();
		}

		/// <summary>
		/// Sets whether the insert entity attributes are visible.
		/// </summary>
		public attributeReferenceVisibilityType AttributeReferenceVisibilityMode { get { return visibilityModeValue; } set { visibilityModeValue = value; } }

		bool ReadDatabase( out Entity[] entities, out BlockReference[] failedToLoad, ref Point3D min, ref Point3D max, BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs, Database db )
		{
			entities = null;

			// The full audit with repair runs before any table is read, so every later step sees
			// the repaired database.
			if (FixErrors)
			{
				using (AuditInfo ainfo = new AuditInfo())
				{
					ainfo.FixErrors = true;
					db.Audit(ainfo);
				}
			}

			// Xref names are matched case-insensitively, the same comparer used for the blocks
			// dictionary, so lookups by BlockName agree between the two.
			Dictionary<string, string> xrefPaths = new Dictionary<string, string>(StringComparer.CurrentCultureIgnoreCase);
			Dictionary<string, string> duplicatedBlockNamesConversionTable = new Dictionary<string, string>();

			Dictionary<string, BlockEx> blocks;
			List<Entity> tmpEntities = ReadEntities( null, duplicatedBlockNamesConversionTable, db, xrefPaths, out blocks, out textStyleCache, out lineTypeCache, out min, out max, worker, doWorkEventArgs);
			// ReadEntities returns null on cancel, so the flag must be checked before tmpEntities
			// is used.
			if (cancelledFlag)
			{
				failedToLoad = null;
				return false;
			}

			AttributeReferenceVisibilityMode = DimensionStyler.FromAutodeskConsts(db.Attmode);

			List<BlockReference> tmpFailedToLoad;
			// References whose block is missing, or which point to an xref, are removed from the
			// entity lists before transforms are applied. Only resolvable references reach
			// ApplyBlockTransforms.
			CollectBlockReferences(xrefPaths, blocks, tmpEntities, out tmpFailedToLoad);

			// Attribute planes are moved into the reference's local space by the inverse of its
			// full transformation. For example, with a uniform scale of 2 an attribute origin at
			// (4,0,0) becomes (2,0,0).
			ApplyBlockTransforms( tmpEntities, blocks );

			// Nested references inside block definitions need the same conversion, since they are
			// expanded through the same transformation chain.
			foreach (var blk in blocks)
				ApplyBlockTransforms( blk.Value.Entities, blocks );

			entities = tmpEntities.ToArray();
			failedToLoad = tmpFailedToLoad.ToArray();

			// Moving remaining blocks.
			foreach (KeyValuePair<string, BlockEx> kp in blocks)
				if (!Blocks.ContainsKey(kp.Key))
					Blocks.Add(kp.Key, kp.Value);

			return true;
		}

		void ApplyBlockTransforms<T>( List<Entity> entities, Dictionary<string,T> blocks ) where T:Block
		{
			foreach (Entity ent in entities)
			{
				if (!(ent is BlockReference))
					continue;

				BlockReference br = (BlockReference)ent;
				
				// References without attributes are skipped, so no inversion is attempted for
				// them.
				if (br.Attributes.Count == 0)
					continue;

				Transformation inv = br.GetFullTransformation( blocks );
				
				// A singular transformation, for example one with a zero scale factor, cannot be
				// inverted. The reference keeps its attribute planes unchanged and an entry is
				// added to the error log.
				if (!inv.Invert())
				{
					errorLog.AppendLine( "Couldn't invert BlockReference " + br.BlockName );
					continue;
				}

				foreach (KeyValuePair<string,AttributeReference> kp in br.Attributes)
				{
					Plane p = kp.Value.Plane;
					kp.Value.Plane = new Plane( inv * p.Origin, inv * p.AxisX, inv * p.AxisY );
				}
			}
		}

		internal static string DescribeCaller(object classObject, int frameNumber)
		{
			StackTrace t = new StackTrace();
			// frameNumber counts from this method's own frame: 0 is DescribeCaller, 1 its caller.
			return classObject.GetType().ToString() + "::" + t.GetFrame(frameNumber).GetMethod().Name + " - ";
		}

		internal static string DescribeType(object classObject)
		{
			return classObject.GetType() + " - ";
		}

		void CollectBlockReferences( Dictionary<string, string> xrefPaths, Dictionary<string, BlockEx> blocks, List<Entity> tmpEntities, out List<BlockReference> failedToLoad )
		{
			failedToLoad = new List<BlockReference>();

			foreach (KeyValuePair<string, BlockEx> kp in blocks)
				MoveBlockReferences( xrefPaths, blocks, kp.Value.Entities, failedToLoad );

			MoveBlockReferences( xrefPaths, blocks, tmpEntities, failedToLoad );
		}

		void MoveBlockReferences( Dictionary<string, string> xrefPaths, Dictionary<string, BlockEx> blocks, List<Entity> tmpEntities, List<BlockReference> failedToLoad )
		{
			// Removing at i and stepping back keeps the next element from being skipped after the
			// list shifts.
			for (int i = 0; i < tmpEntities.Count; i++)
			{
				if (!(tmpEntities[i] is BlockReference))
					continue;

				BlockReference br = (BlockReference)tmpEntities[i];

				bool xref = xrefPaths.ContainsKey(br.BlockName);

				// An xref is always treated as failed, even if a block of that name was read. Its
				// path is stored in EntityData so the caller can locate the file.
				if (!xref && blocks.ContainsKey(br.BlockName))
					continue;
				
				if ( xref )
					br.EntityData = xrefPaths[ br.BlockName ];

				failedToLoad.Add(br);
				tmpEntities.RemoveAt(i);
				i--;
			}
		}

		/// <summary>
		/// When PRINT_AUTODESK is not defined, the compiler drops every call to these methods, so
		/// debugWriter is never touched.
		/// </summary>
		[Conditional("PRINT_AUTODESK")]
		void WriteDebugLine( string Method )
		{
			debugWriter.WriteLine(Method);
		}

		[Conditional("PRINT_AUTODESK")]
		void OpenDebugWriter()
		{
			debugWriter = new StreamWriter("ReadAutodesk-acquire()2.txt");
		}

		[Conditional("PRINT_AUTODESK")]
		void CloseDebugWriter()
		{
			debugWriter.Close();
		}

		/// <summary>
		/// Gets the base point taken from $INSBASE header variable.
		/// </summary>
		public Point3D BasePoint { get { return basePointValue; } }

		internal void SetBasePoint( Point3D value ) { basePointValue = value; }

		/// <param name="db"></param>
		/// <param name="linePatterns">If you add a line pattern here, then you need to update <see cref="LineTypes"/> as well.</param>
		/// <param name="minExt"></param>
		/// <param name="maxExt"></param>
		/// <param name="blocks"></param>
		List<Entity> ReadEntities( string layoutName, Dictionary<string, string> duplicatedBlockNamesConversionTable, Database db, Dictionary<string, string> xrefPaths, out Dictionary<string, BlockEx> blocks, out Dictionary<string, TextStyle> textStyles, out Dictionary<string, LinePattern> linePatterns, out Point3D minExt, out Point3D maxExt, BackgroundWorker worker, DoWorkEventArgs doWorkEventArgs)
		{
			// An empty layout name means the main drawing. Only then is the base point taken from
			// Insbase, and only then are the layouts loaded below.
			if (string.IsNullOrEmpty(layoutName))
			{
				layoutName = string.Empty;
				SetBasePoint( new Point3D(db.Insbase.ToArray()) );
			}

			minExt = Point3D.MaxValue;
			maxExt = Point3D.MinValue;

			double ltsc = db.Ltscale;

			/**************** LINETYPES ****************/
			bool isLayout = !string.IsNullOrEmpty(layoutName);
			string layoutNameTrimmed = string.Empty;
			if (isLayout)
				layoutNameTrimmed = layoutName.Substring( 0, layoutName.Length - 1 ); // Removes "#" suffix
			ReadLineTypes( db, layoutNameTrimmed, ltsc, out linePatterns );

            
			/**************** LAYERS *******************/
			Layer paperSpaceLayer = new Layer("PaperSpace");

			ReadLayers( db, isLayout, layoutName, layoutNameTrimmed, linePatterns );

            
			List<ObjectId> layoutIds = new List<ObjectId>();

			/**************** TEXTSTYLES ****************/
			ReadTextStyles( db, out textStyles, layoutNameTrimmed );
			

			/**************** ENTITIES ****************/

			var tmpEntities = new List<Entity>();
			ObjectId id = ObjectId.Null;
			
			blocks = new Dictionary<string, BlockEx>(StringComparer.CurrentCultureIgnoreCase);

			ReadEntityData ed = new ReadEntityData( layoutName, duplicatedBlockNamesConversionTable, paperSpaceLayer, blocks, SkipHatches, SkipProxies, SkipOleObjects, null, textStyles, linePatterns );

			ObjectId btrId = db.BlockTableId;
			using (BlockTable bt = (BlockTable)btrId.GetObject(OpenMode.ForRead, false, true))
				ReadBlockTable(db, bt, ref id, layoutIds, ed, xrefPaths, worker, doWorkEventArgs);

			LoadCurrentView(db);

			btrId = db.ViewportTableId;
			using (ViewportTable vt = (ViewportTable)btrId.Open(OpenMode.ForRead))
				foreach (ObjectId viewportTableRecord in vt)
					errorLog.AppendLine("Viewport table is not taken into consideration, IDs: ");

			// On cancel, null is returned before any entity is read. Callers must test
			// cancelledFlag before using the result.
			if (cancelledFlag)
				return null;

		
			/***************** FILL LAYOUT *****************/
			using (BlockTableRecord mainBtr = (BlockTableRecord)id.GetObject(OpenMode.ForRead, false, true))
				ReadBlockEntities(mainBtr, tmpEntities, minExt, maxExt, ed, worker, doWorkEventArgs);

			/***************** FILL LAYOUTS ****************/
			// Loading Layouts' entities into the Entities' dictionary..
			if (string.IsNullOrEmpty(layoutName))
				for (int i = 0; i < layoutIds.Count; i++)
				{
					id = layoutIds[i];
					using (BlockTableRecord btr = (BlockTableRecord)id.GetObject(OpenMode.ForRead, false, true))
					{
						if (btr.LayoutId != ObjectId.Null)
						{
							string str;
							id = btr.LayoutId;
							using (Layout lt = (Layout)id.GetObject(OpenMode.ForRead, false, true))
								str = lt.LayoutName;

							List<Entity> layoutEntities = new List<Entity>();
							ReadBlockEntities(btr, layoutEntities, minExt, maxExt, ed, worker, doWorkEventArgs);
							// Dictionary.Add throws on a duplicate layout name. Layouts is never
							// cleared here, so reading twice with the same instance would fail at
							// this point.
							Layouts.Add(str, layoutEntities.ToArray());
						}
					}
				}

			return tmpEntities;
		}

		private void ReadTextStyles( Database db, out Dictionary<string, TextStyle> textStyles, string layoutNameTrimmed )
		{
			textStyles = new Dictionary<string, TextStyle>();

			ObjectId tstrTableId = db.TextStyleTableId;
			using (TextStyleTable tt = (TextStyleTable)tstrTableId.Open( OpenMode.ForRead ))
				foreach (ObjectId tableRecordID in tt)
					using (TextStyleTableRecord ttrec = (TextStyleTableRecord)tableRecordID.Open(OpenMode.ForRead))
						if (!string.IsNullOrEmpty(ttrec.Name) && !textStyles.ContainsKey(ttrec.Name))
							textStyles.Add(ttrec.Name, CreateTextStyle(ttrec, layoutNameTrimmed));
		}

		private void ReadLineTypes( Database db, string layoutNameTrimmed, double ltsc, out Dictionary<string, LinePattern> linePatterns )
		{
			linePatterns = new Dictionary<string, LinePattern>(StringComparer.OrdinalIgnoreCase);

			using (LinetypeTable lt = (LinetypeTable)db.LinetypeTableId.GetObject(OpenMode.ForRead, false, true))
			foreach (ObjectId ltId in lt)
			{
				using (LinetypeTableRecord ltr = (LinetypeTableRecord)ltId.GetObject(OpenMode.ForRead, false, true))
				{
					// Reserved line types with no dashes or a zero length, such as continuous
					// ones, are not stored. Layers using them get a null line type name.
					if ( (ltr.NumDashes <= 0 || ltr.PatternLength <= 0.0) && LineTypeDictionary.IsReservedName(ltr.Name) )
						continue;

					float[] pattern = new float[ltr.NumDashes];
					for (int i = 0; i < ltr.NumDashes; i++)
						pattern[i] = (float)(ltr.DashLengthAt(i) * ltsc);

					float patternScale;
					// Patterns rejected by CheckPattern are left out, and when names repeat the
					// first one wins. The dictionary ignores case.
					if (LinePattern.CheckPattern(pattern, false, out patternScale))
						if (!linePatterns.ContainsKey(ltr.Name))
							linePatterns.Add(ltr.Name, new LinePatternEx( pattern, layoutNameTrimmed, ltr.AsciiDescription ));
				}
			}
		}

		void ReadLayers( Database db, bool isLayout, string layoutName, string layoutNameTrimmed, Dictionary<string, LinePattern> linePatterns )
		{
			ObjectId layerTableId = db.LayerTableId;
			using (LayerTable lt = (LayerTable)layerTableId.GetObject(OpenMode.ForRead, false, true))
			foreach (ObjectId layerID in lt)
			{
				using (LayerTableRecord layerTableRecord = (LayerTableRecord)layerID.GetObject(OpenMode.ForRead, false, true))
				{
					// A null filter loads every layer. An empty list loads none.
					if (LayersToLoad != null && !LayersToLoad.Contains(layerTableRecord.Name))
						continue;

					// Layers that depend on an xref are kept only when reading a layout whose name
					// prefixes the layer name.
					if (layerTableRecord.IsDependent)
						if (string.IsNullOrEmpty(layoutName) || !layerTableRecord.Name.StartsWith(layoutName))
							continue;

					System.Drawing.Color color = System.Drawing.Color.FromArgb(layerTableRecord.Color.Red, layerTableRecord.Color.Green, layerTableRecord.Color.Blue);
				
					bool visible = false;
					// A layer is visible only when it is neither off nor frozen.
					if ( !layerTableRecord.IsOff && !layerTableRecord.IsFrozen )
						visible = true;

					string linetypeName = null;
					using (LinetypeTableRecord linetypeTableRecord = (LinetypeTableRecord)layerTableRecord.LinetypeObjectId.GetObject(OpenMode.ForRead, false, true))
					{
						// The line type is linked only if it survived ReadLineTypes. Otherwise the
						// layer gets no pattern.
						if (linePatterns.ContainsKey(linetypeTableRecord.Name))
							linetypeName = linetypeTableRecord.Name;

						LayerEx layerEx = new LayerEx( layerTableRecord.Name, color, linetypeName, WriteAutodesk.ConvertBack(layerTableRecord.LineWeight), visible, layerTableRecord.IsLocked );
						if (isLayout)
							layerEx.trimName(layoutNameTrimmed);
						// A layer equal to one already in Layers is not added a second time.
						if (Layers.IndexOf(layerEx) == -1)
							Layers.Add(layerEx);
					}
				}
			}
		}
	}
}
