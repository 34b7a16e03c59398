/*
 * Recognizes STEP files by extension and sends loading and saving to the STEP reader and writer
 * helpers. Shape loading reads a mesh plus an entity list and builds a topology from both, while
 * model loading picks a reader by extension. The extension checks are exact, case-sensitive string
 * comparisons, so a name ending in ".STP" is not recognized.
 */
using System;
using System.Collections.Generic;

internal sealed class ModelFileFormat : ModelFormatBase, IModelFormat, IFileHandler {

	/// <summary>
	/// .ModelFileFormat
	/// </summary>
	public ModelFileFormat() { }

	#region Shape Members
	public bool CanHandle(string filename) {
		string extension = System.IO.Path.GetExtension(filename);
		// ".stepz" is accepted here, but LoadModel handles only ".step" and ".stp" and throws for
		// it.
		if (extension == ".step" || extension == ".stp" || extension == ".stepz") {
			return true;
		} else {
			return false;
		}
	}

	public Solid2 LoadShape(string filename) {
		string extension = System.IO.Path.GetExtension(filename);
		if (extension == ".step" || extension == ".stp" || extension == ".stepz") {
			Mesh2 mesh;
			List<EntityBase> entityList;
			ModelFiles.ReadMesh(filename, out mesh, out entityList);
			// Both outputs must be non-null; otherwise control falls to the exception below, so a
			// failed read of a supported file also reports an unsupported extension.
			if (mesh != null && entityList != null) {
				return MeshBuilder.CreateTopology(mesh, entityList.ToArray());
			}
		}

		throw new NotSupportedException("Unable to import file '" + filename + "'.\nThe error was: File extension not supported.");
	}

	public void SaveShape(Solid2 shape, string filename) {
		// Writes two files beside the given name, replacing its extension: a ".stp" with default
		// settings and a ".stepz" with element indices.
		ResultsWriter.ExportWithDefaults((Model)(object)shape, System.IO.Path.ChangeExtension(filename, ".stp"));
		ResultsWriter.ExportElementIndices((Model)(object)shape, System.IO.Path.ChangeExtension(filename, ".stepz"));
	}
	#endregion

	#region Model Members
	public LogEntry LoadModel(string filename) {
		string extension = System.IO.Path.GetExtension(filename);
		if (extension == ".step") {
			return ModelFiles.ReadStepModel(filename);
		}
		if (extension == ".stp") {
			return ModelFiles.ReadStpModel(filename);
		}

		throw new NotSupportedException("File '" + extension + "' is not a valid .stp file."
			+ "\n" + "Please use the CanImportBrep() method to check wether a file can be imported.");
	}

	public void SaveModel(LogEntry model, string filename) {
		ResultsWriter.ExportModel(model, filename);
	}
	#endregion
}
