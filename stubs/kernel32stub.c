/*
 * Stand-in for two functions of the Windows DLL KERNEL32.DLL that src/IniFileHandler.vb
 * declares: GetPrivateProfileStringA and WritePrivateProfileStringA. Mono maps KERNEL32.DLL to
 * this library through the dllmap in src/App.config. The INI work is handed on to GLib's
 * GKeyFile; only what src/IniFileUtil.vb calls is here.
 */
#include <glib.h>
#include <string.h>

static GKeyFile *load(const char *file)
{
	GKeyFile *keyFile = g_key_file_new();
	g_key_file_load_from_file(keyFile, file, G_KEY_FILE_KEEP_COMMENTS, NULL);
	return keyFile;
}

/*
 * A value, or the default when the key is missing. With a key name of NULL, the section's key
 * names, each ended by a null, with one more null after the last; the count returned leaves
 * that last null out. Whatever does not fit in the buffer is cut off.
 */
unsigned int GetPrivateProfileStringA(const char *appName, const char *keyName,
	const char *defaultValue, char *returned, unsigned int size, const char *fileName)
{
	GKeyFile *keyFile = load(fileName);
	unsigned int count = 0;

	if (keyName == NULL) {
		gchar **keys = g_key_file_get_keys(keyFile, appName, NULL, NULL);
		for (gchar **key = keys; key != NULL && *key != NULL; key++) {
			size_t length = strlen(*key) + 1;
			if (size < count + length + 1)
				break;
			memcpy(returned + count, *key, length);
			count += length;
		}
		if (0 < size)
			returned[count] = '\0';
		g_strfreev(keys);
	} else if (0 < size) {
		gchar *value = g_key_file_get_value(keyFile, appName, keyName, NULL);
		const char *text = value != NULL ? value : (defaultValue != NULL ? defaultValue : "");
		count = MIN(strlen(text), size - 1);
		memcpy(returned, text, count);
		returned[count] = '\0';
		g_free(value);
	}

	g_key_file_free(keyFile);
	return count;
}

/* Writes a value, creating the file when missing; with a key name of NULL, deletes the section. */
int WritePrivateProfileStringA(const char *appName, const char *keyName,
	const char *value, const char *fileName)
{
	GKeyFile *keyFile = load(fileName);

	if (keyName == NULL)
		g_key_file_remove_group(keyFile, appName, NULL);
	else
		g_key_file_set_value(keyFile, appName, keyName, value);

	gboolean saved = g_key_file_save_to_file(keyFile, fileName, NULL);
	g_key_file_free(keyFile);
	return saved;
}
