' TEMPORARY placeholder so the build compiles; replaced by the real panels.
Class CDAddLockPanel : Inherits UserControl : End Class
Class CDAddGroupPanel : Inherits UserControl : End Class
