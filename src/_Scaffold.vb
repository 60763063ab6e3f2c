' TEMPORARY SCAFFOLD: placeholder declarations so that the build gets past the declaration phase.
' Each helper deletes its entry here when its real file lands. This file must be gone at the end.
