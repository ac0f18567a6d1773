' Declares the editor form's shared state as fields of one partial class, so every part of the
' class can reach them. Three string arrays hold fixed word lists, grouped into cyan, blue and
' orange sets. A group of arrays with the same bounds holds per-slot flags, text boxes, tab pages,
' change flags and file dates. The constructor builds the designer controls, and Dispose releases
' the designer's component container before the base form cleans up.
Imports System.IO
Imports System.Drawing.Printing


Partial Public Class frmEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fixed list of words, most of them lowercase with underscores. Some entries are mixed case,
    ''' such as "SVK_elastic", "T1_edgeswap" and "linear_elastic_B", so any exact (binary)
    ''' comparison against this list must match that case.
    ''' </summary>
    Public cyankeywords() As String = {"ackerman", "area_square", "areaweed", "attribute", "body_metis", "body", _
    "bodies", "buck_knot_energy", "carter_energy", "charge_gradient", "circular_arc_length", "circular_arc_area", _
    "circle_knot_energy", "circle_willmore", "constraint", "content", "curvature_binormal", "curvature_function", _
    "dirichlet_area", "density_facet_area", "density_facet_area_u", "density_edge_length", "density", "ddd_gamma_sq", _
    "dihedral_hooke", "dirichlet", "dirichlet_seek", "dirichlet_elastic", "edge", "edges", "edge_area", _
    "edge_edge_knot_energy", "edge_knot_energy", "edge_knot_energy_normalizer", "edge_min_knot_energy", "edge_length", _
    "edge_general_integral", "edge_k_vector_integral", "edge_merge", "edgeswap", "edgeweed", "edge_scalar_integral", _
    "edge_tension", "edge_torus_area", "edge_vector_integral", "eff_area_sq_mean_curvature", "eigenvalues", "energy", _
    "facet", "faces", "facet_2form_integral", "facet_2form_sq_integral", "facet_area", "facet_area_u", _
    "facet_general_integral", "facet_knot_energy", "facet_knot_energy_fix", "facet_merge", "facet_scalar_integral", _
    "facet_tension", "facet_torus_volume", "facet_vector_integral", "facet_volume", "fix", "full_gravity_method", _
    "gap_energy", "gauss_curvature_integral", "general_linear_elastic", "gravity_constant", "gravity_method", _
    "hooke_energy", "hooke2_energy", "hooke3_energy", "johndust", "keep_macros", "keep_originals", "klein_area", "klein_length", _
    "knot_energy", "knot_thickness", "knot_thickness_0", "knot_thickness_p", "knot_thickness_p2", "knot_thickness2", _
    "knot_local_thickness", "laplacian_mean_curvature", "linear_elastic", "linear_elastic_B", "local_hooke_energy", _
    "mean_curvature_integral", "mean_curvature_integral_a", "metric_edge_length", "metric_facet_area", "neo_hookean", _
    "normal_sq_mean_curvature", "null_area", "null_length", "hessian", "hessian_menu", "hessian_seek", "histogram", _
    "kmetis", "lagrange", "lanczos", "linear", "longj", "new_vertex", "new_edge", _
    "new_facet", "new_body", "notch", "parameter", "pop_edge_to_tri", "pop_quad_to_quad", "pop_tri_to_edge", "pi", "pos_area_hess", _
    "proj_knot_energy", "quadratic", "quantity", "rawestv", "rawest_vertex_average", "rawv", "raw_vertex_average", _
    "refine", "reverse_orientation", "ritz", "relaxed_elastic_A", "relaxed_elastic1_A", _
    "relaxed_elastic2_A", "relaxed_elastic", "relaxed_elastic1", "relaxed_elastic2", "saddle", "simon_knot_energy_normalizer", _
    "simplex_k_vector_integral", "simplex_vector_integral", _
    "sin_knot_energy", "sobolev", "sobolev_area", "spherical_area", "spherical_arc_length", "spherical_arc_area_n", _
    "spherical_arc_area_s", "sphere_knot_energy", "sqcurve_string", "sqcurve2_string", "sqcurve3_string", "sqcurve_string_marked", _
    "sq_mean_curvature", "sq_gaussian_curv_cyl", "sq_mean_curv_cyl", "star_sq_mean_curvature", "star_eff_area_sq_mean_curvature", "star_normal_sq_mean_curvature", _
    "star_perp_sq_mean_curvature", "star_gauss_curvature", "sq_gauss_curvature", "stokes2d", "stokes2d_laplacian", "stress_integral", _
    "string_gravity", "SVK_elastic", "T1_edgeswap", "total_energy", "true_average_crossings", _
    "true_writhe", "twist", "unfix", "uniform_knot_energy", _
    "uniform_knot_energy_normalizer", "uniform_knot_normalizer1", "uniform_knot_normalizer2", "unset", "vertex_scalar_integral", _
     "vertex_average", "vertex_merge", "vertex", "vertices", "volume", "writhe", "wrap_vertex", "wulff_energy"}
    ''' <summary>
    ''' Unlike the other lists, this one contains entries with a space, such as "list attributes",
    ''' and an entry that starts with '#' ("#define"). Matching them needs more than single-word
    ''' tokens made of letters and underscores.
    ''' </summary>
    Public bluekeywords() As String = {"abort", "addload", "binary_off_file", "binary_printf", "breakpoint", "break", _
    "break_after_warning", "chdir", "close_show", "continue", "count", "#define", "define", "delete", "delete_text", "display_text", "dissolve", "do", "dump", _
    "dump_memlist", "equiangulate", "eigenprobe", "errprintf", "else", _
    "exec", "exprint", "flush_counts", "for", "foreach", "free_discards", "geompipe", "geomview", "help", "history", "if", _
    "list", "list attributes", "list bottominfo", "list procedures", "list topinfo", "local", "load", "max", "matrix_inverse", _
    "matrix_multiply", "metis", "min", "move", "ometis", "ooglfile", "optimize", _
    "pause", "permload", "pop", "postscript", "print", "printf", "procedure", "quit", "read", "rebody", "recalc", "reset_counts", "renumber_all", _
    "reorder_storage", "return", "set", "shell", "show", "show_expr", "showq", "simplex_to_fe", _
    "sprintf", "subcommand", "system", "then", "whereami", "while", "zoom"}
    ''' <summary>
    ''' Third word list. Many of its entries end in "_idx" or "_inx", and a few are mixed case, such
    ''' as "M1_eigenvalue_study".
    ''' </summary>
    Public orangekeywords() As String = {"bond_eigenvalue_print_inx", "bond_eigenvalue_print", "bond_value_idx", "conj_grad_idx", _
    "constr_adj_idx", "constraint_matching", "contact_line_formation", "converg_idx", "convergence_scheme", _
    "convergence_time_print", "convergence_w_jiggle", "convergence_deep", "convergence_operation", _
    "convergence_special_operation", "datafile_head_idx", "dimension_print", "do_art_vel", "do_dump", "do_dump_interval", _
    "do_dump_inx", "do_name", "do_dimension", "edge_length_mean", "edge_length_std", "equiangle_inx", "error_exp", "error_idx", "extra_man", "extra_man_idx", _
    "geom_print", "eigenvalue_saddle_op", "eigenvalue_print", "fill_fraction_inc_run", "find_lt", "fixed_edge_hide", _
    "get_dimension_limit", "get_facet_normal_vector", "get_wall_count", "get_wall_orientation", "interf_bifur", _
    "interf_merge", "halve_long_edge_inx", "hessian_idx", "hessian_idx_1", "hessian_M_idx", "hessian_run", _
    "iteration_step", "jig_idx", "length_threshold", "length_threshold_max", "length_threshold_max_old", "limit_reset", _
    "limit_reset_idx", "M1_eigenvalue_study", "M2_eigenvalue_study", "mesh_converg_vertex_number", "mesh_converg_edge_length", _
    "name_idx", "number_iteration", "output_file_name", "post_converg", "refine_special", "resolution_idx", _
    "saving_png_interval", "saving_png_inx", "scoutput_update_interval", "scoutput_update_inx", "script_core_result", "set_error", _
    "time_iteration", "time_count", "topo_change", "topo_change_ind", "vert_fix", "vert_fix_idx", "vertex_number", "vert_unfix", _
    "vertex_to_wall_distance", "vertex_layer_id", "vertex_number_old", "wall_reorder", "x_sym_idx", "y_sym_idx", "z_sym_idx", "x_max_idx", _
    "x_min_idx", "y_max_idx", "y_min_idx", "z_max_idx", "z_min_idx", "z_vert_adj_cri"}
    ''' <summary>
    ''' Upper bound 16 in VB gives 17 slots, indices 0 through 16. The next two arrays and the
    ''' changed and filedate arrays use the same bounds, so one index in that range is valid for all
    ''' of them. Every flag starts as False.
    ''' </summary>
    Public HighlightFlags(16) As Boolean
    ''' <summary>
    ''' Declaring the array creates no controls. All 17 entries are Nothing until they are assigned,
    ''' so a caller must check a slot before using it.
    ''' </summary>
    Public RichTextEdits(16) As RichTextBox
    Public TabPages(16) As TabPage

    ''' <summary>
    ''' Starting font size in points, kept as a Single (12F) to match the type that font sizes use
    ''' in System.Drawing.
    ''' </summary>
    Dim FontSize As Single = 12F
    ''' <summary>
    ''' Per-slot change flags with the same 0 to 16 range as the arrays above. All start as False.
    ''' </summary>
    Private changed(16) As Boolean
    ''' <summary>
    ''' Starts as True, while updateflag below starts as False.
    ''' </summary>
    Private updatecheck As Boolean = True
    Private updateflag As Boolean = False
    ''' <summary>
    ''' Each entry holds the default Date value until it is assigned.
    ''' </summary>
    Dim filedate(16) As Date ' for file modification date checking
    ''' <summary>
    ''' Both counters start at zero each time a form instance is created.
    ''' </summary>
    Dim counttimes As Integer = 0
    Dim tc As Integer = 0
    ' used for path
    Public fwdpath As String = "C:/evolver/"
    ''' <summary>
    ''' Read once, when the form instance is built, and a backslash is appended. A later change to
    ''' the process's current directory does not update it. If the current directory is a drive root
    ''' such as C:\, the result ends in two backslashes.
    ''' </summary>
    Public bwdpath As String = Environment.CurrentDirectory & "\"

    ''' <summary>
    ''' InitializeComponent creates and lays out the designer controls, so it must run before any
    ''' code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container exists only if the designer added components, so it is checked
        ' for Nothing. It is disposed only on an explicit Dispose, not from the finalizer.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Called on both paths so the base Form always releases its own window and resources last.
        MyBase.Dispose(disposing)
    End Sub
End Class
